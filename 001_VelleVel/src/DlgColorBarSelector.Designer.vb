<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgColorBarSelector
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgColorBarSelector))
        Me.theColorPalette = New System.Windows.Forms.PictureBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.edSeries = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.edColor = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.edTone = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.helpmepanel = New DevExpress.XtraEditors.PanelControl()
        Me._phi = New DevExpress.XtraEditors.LabelControl()
        Me._R = New DevExpress.XtraEditors.LabelControl()
        Me._Y = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me._X = New DevExpress.XtraEditors.LabelControl()
        Me.edToneMenu = New DevExpress.XtraEditors.ListBoxControl()
        Me.PmShinesPalette = New System.Windows.Forms.PictureBox()
        Me.edColorId = New DevExpress.XtraEditors.SpinEdit()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.TABColor = New DevExpress.XtraTab.XtraTabPage()
        Me.TABPMShines = New DevExpress.XtraTab.XtraTabPage()
        Me.TABFlashBack = New DevExpress.XtraTab.XtraTabPage()
        Me.p9 = New DevExpress.XtraEditors.PanelControl()
        Me.p6 = New DevExpress.XtraEditors.PanelControl()
        Me.p8 = New DevExpress.XtraEditors.PanelControl()
        Me.p3 = New DevExpress.XtraEditors.PanelControl()
        Me.p5 = New DevExpress.XtraEditors.PanelControl()
        Me.p7 = New DevExpress.XtraEditors.PanelControl()
        Me.p2 = New DevExpress.XtraEditors.PanelControl()
        Me.p4 = New DevExpress.XtraEditors.PanelControl()
        Me.p1 = New DevExpress.XtraEditors.PanelControl()
        Me.FlashBackPalette = New System.Windows.Forms.PictureBox()
        CType(Me.theColorPalette, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edSeries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edTone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.helpmepanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.helpmepanel.SuspendLayout()
        CType(Me.edToneMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PmShinesPalette, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edColorId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.TABColor.SuspendLayout()
        Me.TABPMShines.SuspendLayout()
        Me.TABFlashBack.SuspendLayout()
        CType(Me.p9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlashBackPalette, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'theColorPalette
        '
        Me.theColorPalette.Image = CType(resources.GetObject("theColorPalette.Image"), System.Drawing.Image)
        Me.theColorPalette.Location = New System.Drawing.Point(0, 0)
        Me.theColorPalette.Name = "theColorPalette"
        Me.theColorPalette.Size = New System.Drawing.Size(555, 563)
        Me.theColorPalette.TabIndex = 0
        Me.theColorPalette.TabStop = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(7, 573)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Serie"
        '
        'cmdOK
        '
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.Location = New System.Drawing.Point(362, 598)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(97, 35)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "Übernehmen"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(465, 598)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(79, 35)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Abbruch"
        '
        'edSeries
        '
        Me.edSeries.EditValue = ""
        Me.edSeries.Location = New System.Drawing.Point(82, 569)
        Me.edSeries.Name = "edSeries"
        Me.edSeries.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edSeries.Size = New System.Drawing.Size(144, 20)
        Me.edSeries.TabIndex = 1
        '
        'edColor
        '
        Me.edColor.EditValue = ""
        Me.edColor.Location = New System.Drawing.Point(82, 595)
        Me.edColor.Name = "edColor"
        Me.edColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edColor.Size = New System.Drawing.Size(144, 20)
        Me.edColor.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 598)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Farbe"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(7, 624)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl3.TabIndex = 3
        Me.LabelControl3.Text = "Farbton"
        '
        'edTone
        '
        Me.edTone.EditValue = ""
        Me.edTone.Location = New System.Drawing.Point(82, 621)
        Me.edTone.Name = "edTone"
        Me.edTone.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edTone.Size = New System.Drawing.Size(187, 20)
        Me.edTone.TabIndex = 3
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(5, 5)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(13, 13)
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "X: "
        '
        'helpmepanel
        '
        Me.helpmepanel.Controls.Add(Me._phi)
        Me.helpmepanel.Controls.Add(Me._R)
        Me.helpmepanel.Controls.Add(Me._Y)
        Me.helpmepanel.Controls.Add(Me.LabelControl8)
        Me.helpmepanel.Controls.Add(Me.LabelControl6)
        Me.helpmepanel.Controls.Add(Me.LabelControl5)
        Me.helpmepanel.Controls.Add(Me._X)
        Me.helpmepanel.Controls.Add(Me.LabelControl4)
        Me.helpmepanel.Location = New System.Drawing.Point(294, 569)
        Me.helpmepanel.Name = "helpmepanel"
        Me.helpmepanel.Size = New System.Drawing.Size(108, 88)
        Me.helpmepanel.TabIndex = 8
        Me.helpmepanel.Visible = False
        '
        '_phi
        '
        Me._phi.Location = New System.Drawing.Point(30, 62)
        Me._phi.Name = "_phi"
        Me._phi.Size = New System.Drawing.Size(13, 13)
        Me._phi.TabIndex = 7
        Me._phi.Text = "Y: "
        '
        '_R
        '
        Me._R.Location = New System.Drawing.Point(30, 43)
        Me._R.Name = "_R"
        Me._R.Size = New System.Drawing.Size(4, 13)
        Me._R.TabIndex = 7
        Me._R.Text = "r"
        '
        '_Y
        '
        Me._Y.Location = New System.Drawing.Point(30, 24)
        Me._Y.Name = "_Y"
        Me._Y.Size = New System.Drawing.Size(13, 13)
        Me._Y.TabIndex = 7
        Me._Y.Text = "Y: "
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(5, 62)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(12, 13)
        Me.LabelControl8.TabIndex = 7
        Me.LabelControl8.Text = "φ:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(5, 43)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl6.TabIndex = 7
        Me.LabelControl6.Text = "R: "
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(5, 24)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(13, 13)
        Me.LabelControl5.TabIndex = 7
        Me.LabelControl5.Text = "Y: "
        '
        '_X
        '
        Me._X.Location = New System.Drawing.Point(30, 5)
        Me._X.Name = "_X"
        Me._X.Size = New System.Drawing.Size(13, 13)
        Me._X.TabIndex = 7
        Me._X.Text = "X: "
        '
        'edToneMenu
        '
        Me.edToneMenu.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edToneMenu.Appearance.Options.UseFont = True
        Me.edToneMenu.ItemHeight = 14
        Me.edToneMenu.Location = New System.Drawing.Point(2, 504)
        Me.edToneMenu.Name = "edToneMenu"
        Me.edToneMenu.Size = New System.Drawing.Size(184, 140)
        Me.edToneMenu.TabIndex = 0
        Me.edToneMenu.Visible = False
        '
        'PmShinesPalette
        '
        Me.PmShinesPalette.Image = CType(resources.GetObject("PmShinesPalette.Image"), System.Drawing.Image)
        Me.PmShinesPalette.Location = New System.Drawing.Point(0, 0)
        Me.PmShinesPalette.Name = "PmShinesPalette"
        Me.PmShinesPalette.Size = New System.Drawing.Size(555, 563)
        Me.PmShinesPalette.TabIndex = 0
        Me.PmShinesPalette.TabStop = False
        '
        'edColorId
        '
        Me.edColorId.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edColorId.Location = New System.Drawing.Point(232, 595)
        Me.edColorId.Name = "edColorId"
        Me.edColorId.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edColorId.Size = New System.Drawing.Size(37, 20)
        Me.edColorId.TabIndex = 9
        Me.edColorId.Visible = False
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.TABColor
        Me.XtraTabControl1.Size = New System.Drawing.Size(563, 592)
        Me.XtraTabControl1.TabIndex = 10
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TABColor, Me.TABPMShines, Me.TABFlashBack})
        '
        'TABColor
        '
        Me.TABColor.Controls.Add(Me.theColorPalette)
        Me.TABColor.Name = "TABColor"
        Me.TABColor.Size = New System.Drawing.Size(556, 564)
        Me.TABColor.Text = "The Color"
        '
        'TABPMShines
        '
        Me.TABPMShines.Controls.Add(Me.PmShinesPalette)
        Me.TABPMShines.Name = "TABPMShines"
        Me.TABPMShines.Size = New System.Drawing.Size(556, 564)
        Me.TABPMShines.Text = "PM Shines"
        '
        'TABFlashBack
        '
        Me.TABFlashBack.Controls.Add(Me.p9)
        Me.TABFlashBack.Controls.Add(Me.p6)
        Me.TABFlashBack.Controls.Add(Me.p8)
        Me.TABFlashBack.Controls.Add(Me.p3)
        Me.TABFlashBack.Controls.Add(Me.p5)
        Me.TABFlashBack.Controls.Add(Me.p7)
        Me.TABFlashBack.Controls.Add(Me.p2)
        Me.TABFlashBack.Controls.Add(Me.p4)
        Me.TABFlashBack.Controls.Add(Me.p1)
        Me.TABFlashBack.Controls.Add(Me.FlashBackPalette)
        Me.TABFlashBack.Name = "TABFlashBack"
        Me.TABFlashBack.Size = New System.Drawing.Size(556, 564)
        Me.TABFlashBack.Text = "Flash Back"
        '
        'p9
        '
        Me.p9.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(163, Byte), Integer))
        Me.p9.Appearance.Options.UseBackColor = True
        Me.p9.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p9.Location = New System.Drawing.Point(407, 496)
        Me.p9.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p9.LookAndFeel.UseWindowsXPTheme = True
        Me.p9.Name = "p9"
        Me.p9.Size = New System.Drawing.Size(35, 29)
        Me.p9.TabIndex = 2
        Me.p9.Visible = False
        '
        'p6
        '
        Me.p6.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(163, Byte), Integer))
        Me.p6.Appearance.Options.UseBackColor = True
        Me.p6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p6.Location = New System.Drawing.Point(407, 367)
        Me.p6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p6.LookAndFeel.UseWindowsXPTheme = True
        Me.p6.Name = "p6"
        Me.p6.Size = New System.Drawing.Size(35, 29)
        Me.p6.TabIndex = 2
        Me.p6.Visible = False
        '
        'p8
        '
        Me.p8.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.p8.Appearance.Options.UseBackColor = True
        Me.p8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p8.Location = New System.Drawing.Point(250, 496)
        Me.p8.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p8.LookAndFeel.UseWindowsXPTheme = True
        Me.p8.Name = "p8"
        Me.p8.Size = New System.Drawing.Size(35, 29)
        Me.p8.TabIndex = 2
        Me.p8.Visible = False
        '
        'p3
        '
        Me.p3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(163, Byte), Integer))
        Me.p3.Appearance.Options.UseBackColor = True
        Me.p3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p3.Location = New System.Drawing.Point(407, 239)
        Me.p3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p3.LookAndFeel.UseWindowsXPTheme = True
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(35, 29)
        Me.p3.TabIndex = 2
        Me.p3.Visible = False
        '
        'p5
        '
        Me.p5.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.p5.Appearance.Options.UseBackColor = True
        Me.p5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p5.Location = New System.Drawing.Point(250, 368)
        Me.p5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p5.LookAndFeel.UseWindowsXPTheme = True
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(35, 29)
        Me.p5.TabIndex = 2
        Me.p5.Visible = False
        '
        'p7
        '
        Me.p7.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.p7.Appearance.Options.UseBackColor = True
        Me.p7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p7.Location = New System.Drawing.Point(97, 496)
        Me.p7.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p7.LookAndFeel.UseWindowsXPTheme = True
        Me.p7.Name = "p7"
        Me.p7.Size = New System.Drawing.Size(35, 29)
        Me.p7.TabIndex = 2
        Me.p7.Visible = False
        '
        'p2
        '
        Me.p2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.p2.Appearance.Options.UseBackColor = True
        Me.p2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p2.Location = New System.Drawing.Point(250, 239)
        Me.p2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p2.LookAndFeel.UseWindowsXPTheme = True
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(35, 29)
        Me.p2.TabIndex = 2
        Me.p2.Visible = False
        '
        'p4
        '
        Me.p4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.p4.Appearance.Options.UseBackColor = True
        Me.p4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p4.Location = New System.Drawing.Point(97, 367)
        Me.p4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p4.LookAndFeel.UseWindowsXPTheme = True
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(35, 29)
        Me.p4.TabIndex = 2
        Me.p4.Visible = False
        '
        'p1
        '
        Me.p1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.p1.Appearance.Options.UseBackColor = True
        Me.p1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.p1.Location = New System.Drawing.Point(97, 239)
        Me.p1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.p1.LookAndFeel.UseWindowsXPTheme = True
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(35, 29)
        Me.p1.TabIndex = 2
        Me.p1.Visible = False
        '
        'FlashBackPalette
        '
        Me.FlashBackPalette.Image = CType(resources.GetObject("FlashBackPalette.Image"), System.Drawing.Image)
        Me.FlashBackPalette.Location = New System.Drawing.Point(1, 1)
        Me.FlashBackPalette.Name = "FlashBackPalette"
        Me.FlashBackPalette.Size = New System.Drawing.Size(555, 563)
        Me.FlashBackPalette.TabIndex = 1
        Me.FlashBackPalette.TabStop = False
        '
        'DlgColorBarSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(561, 645)
        Me.Controls.Add(Me.helpmepanel)
        Me.Controls.Add(Me.edToneMenu)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.edColorId)
        Me.Controls.Add(Me.edTone)
        Me.Controls.Add(Me.edColor)
        Me.Controls.Add(Me.edSeries)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "DlgColorBarSelector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Farbkreisauswahl"
        CType(Me.theColorPalette, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edSeries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edTone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.helpmepanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.helpmepanel.ResumeLayout(False)
        Me.helpmepanel.PerformLayout()
        CType(Me.edToneMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PmShinesPalette, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edColorId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.TABColor.ResumeLayout(False)
        Me.TABPMShines.ResumeLayout(False)
        Me.TABFlashBack.ResumeLayout(False)
        CType(Me.p9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlashBackPalette, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents theColorPalette As System.Windows.Forms.PictureBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents edSeries As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents edColor As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents edTone As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents helpmepanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents _Y As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents _X As DevExpress.XtraEditors.LabelControl
    Friend WithEvents _phi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents _R As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents edToneMenu As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents PmShinesPalette As System.Windows.Forms.PictureBox
    Friend WithEvents edColorId As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TABColor As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TABPMShines As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TABFlashBack As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents FlashBackPalette As System.Windows.Forms.PictureBox
    Friend WithEvents p9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p8 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents p1 As DevExpress.XtraEditors.PanelControl
End Class
