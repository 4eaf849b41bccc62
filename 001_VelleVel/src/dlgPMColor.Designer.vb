<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgPMColor
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgPMColor))
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.RBarOK = New DevExpress.XtraBars.BarButtonItem
        Me.RBarCancel = New DevExpress.XtraBars.BarButtonItem
        Me.RBarNewFormula = New DevExpress.XtraBars.BarButtonItem
        Me.RBarDeleteFormula = New DevExpress.XtraBars.BarButtonItem
        Me.RBarDelIng = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem21 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem22 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem
        Me.RBarNewIng = New DevExpress.XtraBars.BarButtonItem
        Me.RBarCalculate = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibGrpColorParts = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit
        Me.PanelColorPart = New DevExpress.XtraEditors.PanelControl
        Me.edIngAmountBar = New DevExpress.XtraEditors.TrackBarControl
        Me.edIngAmountVal = New DevExpress.XtraEditors.SpinEdit
        Me.cmdColorBars = New DevExpress.XtraEditors.SimpleButton
        Me.edIngSeries = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.edIngAmountEntity = New DevExpress.XtraEditors.ComboBoxEdit
        Me.edIngTone = New DevExpress.XtraEditors.ComboBoxEdit
        Me.edIngColor = New DevExpress.XtraEditors.ComboBoxEdit
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem
        Me.ColorGrid = New DevExpress.XtraGrid.GridControl
        Me.ColorGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.PanelDeveloper = New DevExpress.XtraEditors.GroupControl
        Me.PanelProcessingLiquid = New DevExpress.XtraEditors.PanelControl
        Me.edProcLiquidVal = New DevExpress.XtraEditors.SpinEdit
        Me.edProcLiquidBar = New DevExpress.XtraEditors.TrackBarControl
        Me.edProcLiquidEntity = New DevExpress.XtraEditors.ComboBoxEdit
        Me.PanelCreamDeveloper = New DevExpress.XtraEditors.PanelControl
        Me.edCreamDevVal = New DevExpress.XtraEditors.SpinEdit
        Me.edCreamDevEntity = New DevExpress.XtraEditors.ComboBoxEdit
        Me.edCreamDevBar = New DevExpress.XtraEditors.TrackBarControl
        Me.edCreamDevVol = New DevExpress.XtraEditors.ComboBoxEdit
        Me.PanelClearDeveloper = New DevExpress.XtraEditors.PanelControl
        Me.edClrDevVal = New DevExpress.XtraEditors.SpinEdit
        Me.edClrDevBar = New DevExpress.XtraEditors.TrackBarControl
        Me.edClrDevVol = New DevExpress.XtraEditors.ComboBoxEdit
        Me.edClrDevEntity = New DevExpress.XtraEditors.ComboBoxEdit
        Me.edProcLiquidFlag = New DevExpress.XtraEditors.CheckEdit
        Me.edCreamDevFlag = New DevExpress.XtraEditors.CheckEdit
        Me.edClrDevFlag = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelColorPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelColorPart.SuspendLayout()
        CType(Me.edIngAmountBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIngAmountBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIngAmountVal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIngSeries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIngAmountEntity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIngTone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIngColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelDeveloper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDeveloper.SuspendLayout()
        CType(Me.PanelProcessingLiquid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelProcessingLiquid.SuspendLayout()
        CType(Me.edProcLiquidVal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edProcLiquidBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edProcLiquidBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edProcLiquidEntity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelCreamDeveloper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCreamDeveloper.SuspendLayout()
        CType(Me.edCreamDevVal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCreamDevEntity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCreamDevBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCreamDevBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCreamDevVol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelClearDeveloper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelClearDeveloper.SuspendLayout()
        CType(Me.edClrDevVal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edClrDevBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edClrDevBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edClrDevVol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edClrDevEntity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edProcLiquidFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edCreamDevFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edClrDevFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = Nothing
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RBarOK, Me.RBarCancel, Me.RBarNewFormula, Me.RBarDeleteFormula, Me.RBarDelIng, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarSubItem2, Me.BarButtonItem12, Me.BarSubItem3, Me.BarButtonItem13, Me.BarButtonItem14, Me.BarButtonItem15, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarButtonItem18, Me.BarButtonItem19, Me.BarButtonItem20, Me.BarButtonItem21, Me.BarButtonItem22, Me.BarButtonItem23, Me.RBarNewIng, Me.RBarCalculate})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 29
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SelectedPage = Me.RibbonPage1
        Me.RibbonControl.Size = New System.Drawing.Size(792, 148)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'RBarOK
        '
        Me.RBarOK.Caption = "Übernehmen"
        Me.RBarOK.Id = 0
        Me.RBarOK.LargeGlyph = CType(resources.GetObject("RBarOK.LargeGlyph"), System.Drawing.Image)
        Me.RBarOK.Name = "RBarOK"
        '
        'RBarCancel
        '
        Me.RBarCancel.Caption = "Abbruch"
        Me.RBarCancel.Id = 1
        Me.RBarCancel.LargeGlyph = CType(resources.GetObject("RBarCancel.LargeGlyph"), System.Drawing.Image)
        Me.RBarCancel.Name = "RBarCancel"
        '
        'RBarNewFormula
        '
        Me.RBarNewFormula.Caption = "Neu"
        Me.RBarNewFormula.Glyph = CType(resources.GetObject("RBarNewFormula.Glyph"), System.Drawing.Image)
        Me.RBarNewFormula.Id = 2
        Me.RBarNewFormula.Name = "RBarNewFormula"
        '
        'RBarDeleteFormula
        '
        Me.RBarDeleteFormula.Caption = "Löschen"
        Me.RBarDeleteFormula.Enabled = False
        Me.RBarDeleteFormula.Glyph = CType(resources.GetObject("RBarDeleteFormula.Glyph"), System.Drawing.Image)
        Me.RBarDeleteFormula.Id = 3
        Me.RBarDeleteFormula.Name = "RBarDeleteFormula"
        '
        'RBarDelIng
        '
        Me.RBarDelIng.Caption = "Löschen"
        Me.RBarDelIng.Id = 5
        Me.RBarDelIng.LargeGlyph = CType(resources.GetObject("RBarDelIng.LargeGlyph"), System.Drawing.Image)
        Me.RBarDelIng.Name = "RBarDelIng"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "the color"
        Me.BarButtonItem7.Id = 7
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "PM Shines"
        Me.BarButtonItem8.Id = 8
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "Color Shots"
        Me.BarButtonItem9.Id = 9
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "Cream Developer"
        Me.BarButtonItem10.Id = 10
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Clear Developer"
        Me.BarButtonItem11.Id = 11
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Clear Developer"
        Me.BarSubItem2.Id = 12
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem14), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem15), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem16), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem17), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem18)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "5 Volume"
        Me.BarButtonItem14.Id = 16
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "10 Volume"
        Me.BarButtonItem15.Id = 17
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "20 Volume"
        Me.BarButtonItem16.Id = 18
        Me.BarButtonItem16.Name = "BarButtonItem16"
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "30 Volume"
        Me.BarButtonItem17.Id = 19
        Me.BarButtonItem17.Name = "BarButtonItem17"
        '
        'BarButtonItem18
        '
        Me.BarButtonItem18.Caption = "40 Volume"
        Me.BarButtonItem18.Id = 20
        Me.BarButtonItem18.Name = "BarButtonItem18"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "Cream Developer"
        Me.BarButtonItem12.Id = 13
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "Cream Developer"
        Me.BarSubItem3.Id = 14
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem19), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem20), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem21), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem22), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem23)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'BarButtonItem19
        '
        Me.BarButtonItem19.Caption = "5 Volume"
        Me.BarButtonItem19.Id = 21
        Me.BarButtonItem19.Name = "BarButtonItem19"
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "10 Volume"
        Me.BarButtonItem20.Id = 22
        Me.BarButtonItem20.Name = "BarButtonItem20"
        '
        'BarButtonItem21
        '
        Me.BarButtonItem21.Caption = "20 Volume"
        Me.BarButtonItem21.Id = 23
        Me.BarButtonItem21.Name = "BarButtonItem21"
        '
        'BarButtonItem22
        '
        Me.BarButtonItem22.Caption = "30 Volume"
        Me.BarButtonItem22.Id = 24
        Me.BarButtonItem22.Name = "BarButtonItem22"
        '
        'BarButtonItem23
        '
        Me.BarButtonItem23.Caption = "40 Volume"
        Me.BarButtonItem23.Id = 25
        Me.BarButtonItem23.Name = "BarButtonItem23"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Processing Liquid"
        Me.BarButtonItem13.Id = 15
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'RBarNewIng
        '
        Me.RBarNewIng.Caption = "Hinzufügen"
        Me.RBarNewIng.Id = 26
        Me.RBarNewIng.LargeGlyph = CType(resources.GetObject("RBarNewIng.LargeGlyph"), System.Drawing.Image)
        Me.RBarNewIng.Name = "RBarNewIng"
        '
        'RBarCalculate
        '
        Me.RBarCalculate.Caption = "Mengen errechnen"
        Me.RBarCalculate.Id = 27
        Me.RBarCalculate.LargeGlyph = CType(resources.GetObject("RBarCalculate.LargeGlyph"), System.Drawing.Image)
        Me.RBarCalculate.Name = "RBarCalculate"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibGrpColorParts})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Menü"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.RBarOK)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.RBarCancel)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Allgemein"
        '
        'RibGrpColorParts
        '
        Me.RibGrpColorParts.ItemLinks.Add(Me.RBarNewIng)
        Me.RibGrpColorParts.ItemLinks.Add(Me.RBarDelIng, True)
        Me.RibGrpColorParts.Name = "RibGrpColorParts"
        Me.RibGrpColorParts.ShowCaptionButton = False
        Me.RibGrpColorParts.Text = "Farbanteile"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 615)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(792, 23)
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Location = New System.Drawing.Point(0, 148)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(792, 467)
        Me.ClientPanel.TabIndex = 2
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.Controls.Add(Me.PictureEdit1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(792, 467)
        Me.PanelControl1.TabIndex = 2
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureEdit1.EditValue = resources.GetObject("PictureEdit1.EditValue")
        Me.PictureEdit1.Location = New System.Drawing.Point(-129, -50)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.PictureEdit1.Size = New System.Drawing.Size(536, 586)
        Me.PictureEdit1.TabIndex = 1
        '
        'PanelColorPart
        '
        Me.PanelColorPart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelColorPart.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.PanelColorPart.Controls.Add(Me.edIngAmountBar)
        Me.PanelColorPart.Controls.Add(Me.edIngAmountVal)
        Me.PanelColorPart.Controls.Add(Me.cmdColorBars)
        Me.PanelColorPart.Controls.Add(Me.edIngSeries)
        Me.PanelColorPart.Controls.Add(Me.LabelControl6)
        Me.PanelColorPart.Controls.Add(Me.LabelControl4)
        Me.PanelColorPart.Controls.Add(Me.LabelControl3)
        Me.PanelColorPart.Controls.Add(Me.edIngAmountEntity)
        Me.PanelColorPart.Controls.Add(Me.edIngTone)
        Me.PanelColorPart.Controls.Add(Me.edIngColor)
        Me.PanelColorPart.Enabled = False
        Me.PanelColorPart.Location = New System.Drawing.Point(5, 224)
        Me.PanelColorPart.Name = "PanelColorPart"
        Me.PanelColorPart.Size = New System.Drawing.Size(480, 103)
        Me.PanelColorPart.TabIndex = 4
        '
        'edIngAmountBar
        '
        Me.edIngAmountBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIngAmountBar.EditValue = 1
        Me.edIngAmountBar.Location = New System.Drawing.Point(227, 61)
        Me.edIngAmountBar.Name = "edIngAmountBar"
        Me.edIngAmountBar.Properties.LargeChange = 10
        Me.edIngAmountBar.Properties.Maximum = 180
        Me.edIngAmountBar.Properties.Minimum = 1
        Me.edIngAmountBar.Properties.ShowValueToolTip = True
        Me.edIngAmountBar.Properties.TickFrequency = 25
        Me.edIngAmountBar.Size = New System.Drawing.Size(245, 45)
        Me.edIngAmountBar.TabIndex = 5
        Me.edIngAmountBar.ToolTip = "<Strg> gedrückt = Werte ändern sich um je 10 Zähler"
        Me.edIngAmountBar.Value = 1
        '
        'edIngAmountVal
        '
        Me.edIngAmountVal.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.edIngAmountVal.Location = New System.Drawing.Point(67, 64)
        Me.edIngAmountVal.MenuManager = Me.RibbonControl
        Me.edIngAmountVal.Name = "edIngAmountVal"
        Me.edIngAmountVal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edIngAmountVal.Size = New System.Drawing.Size(69, 20)
        Me.edIngAmountVal.TabIndex = 3
        '
        'cmdColorBars
        '
        Me.cmdColorBars.Image = CType(resources.GetObject("cmdColorBars.Image"), System.Drawing.Image)
        Me.cmdColorBars.Location = New System.Drawing.Point(383, 19)
        Me.cmdColorBars.Name = "cmdColorBars"
        Me.cmdColorBars.Size = New System.Drawing.Size(41, 39)
        Me.cmdColorBars.TabIndex = 2
        '
        'edIngSeries
        '
        Me.edIngSeries.EditValue = ""
        Me.edIngSeries.Location = New System.Drawing.Point(67, 12)
        Me.edIngSeries.Name = "edIngSeries"
        Me.edIngSeries.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edIngSeries.Size = New System.Drawing.Size(154, 20)
        Me.edIngSeries.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl6.TabIndex = 1
        Me.LabelControl6.Text = "Serie"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 67)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl4.TabIndex = 1
        Me.LabelControl4.Text = "Menge"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 41)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "Farbe"
        '
        'edIngAmountEntity
        '
        Me.edIngAmountEntity.EditValue = "g"
        Me.edIngAmountEntity.Location = New System.Drawing.Point(142, 64)
        Me.edIngAmountEntity.Name = "edIngAmountEntity"
        Me.edIngAmountEntity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edIngAmountEntity.Properties.Items.AddRange(New Object() {"g", "ml", "%", "Teil", "Shot"})
        Me.edIngAmountEntity.Size = New System.Drawing.Size(79, 20)
        Me.edIngAmountEntity.TabIndex = 4
        '
        'edIngTone
        '
        Me.edIngTone.EditValue = ""
        Me.edIngTone.Location = New System.Drawing.Point(233, 38)
        Me.edIngTone.Name = "edIngTone"
        Me.edIngTone.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edIngTone.Size = New System.Drawing.Size(144, 20)
        Me.edIngTone.TabIndex = 2
        '
        'edIngColor
        '
        Me.edIngColor.EditValue = ""
        Me.edIngColor.Location = New System.Drawing.Point(67, 38)
        Me.edIngColor.Name = "edIngColor"
        Me.edIngColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edIngColor.Size = New System.Drawing.Size(154, 20)
        Me.edIngColor.TabIndex = 1
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Neu"
        Me.BarButtonItem5.Id = 4
        Me.BarButtonItem5.LargeGlyph = CType(resources.GetObject("BarButtonItem5.LargeGlyph"), System.Drawing.Image)
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'ColorGrid
        '
        Me.ColorGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColorGrid.Location = New System.Drawing.Point(4, 5)
        Me.ColorGrid.MainView = Me.ColorGridView
        Me.ColorGrid.MenuManager = Me.RibbonControl
        Me.ColorGrid.Name = "ColorGrid"
        Me.ColorGrid.Size = New System.Drawing.Size(481, 213)
        Me.ColorGrid.TabIndex = 7
        Me.ColorGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ColorGridView})
        '
        'ColorGridView
        '
        Me.ColorGridView.GridControl = Me.ColorGrid
        Me.ColorGridView.Name = "ColorGridView"
        Me.ColorGridView.OptionsBehavior.Editable = False
        Me.ColorGridView.OptionsCustomization.AllowFilter = False
        Me.ColorGridView.OptionsFilter.AllowFilterEditor = False
        Me.ColorGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ColorGridView.OptionsView.ShowDetailButtons = False
        Me.ColorGridView.OptionsView.ShowGroupPanel = False
        Me.ColorGridView.OptionsView.ShowIndicator = False
        '
        'PanelDeveloper
        '
        Me.PanelDeveloper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelDeveloper.Controls.Add(Me.PanelProcessingLiquid)
        Me.PanelDeveloper.Controls.Add(Me.PanelCreamDeveloper)
        Me.PanelDeveloper.Controls.Add(Me.PanelClearDeveloper)
        Me.PanelDeveloper.Controls.Add(Me.edProcLiquidFlag)
        Me.PanelDeveloper.Controls.Add(Me.edCreamDevFlag)
        Me.PanelDeveloper.Controls.Add(Me.edClrDevFlag)
        Me.PanelDeveloper.Controls.Add(Me.LabelControl8)
        Me.PanelDeveloper.Controls.Add(Me.LabelControl7)
        Me.PanelDeveloper.Controls.Add(Me.LabelControl1)
        Me.PanelDeveloper.Enabled = False
        Me.PanelDeveloper.Location = New System.Drawing.Point(5, 333)
        Me.PanelDeveloper.Name = "PanelDeveloper"
        Me.PanelDeveloper.Size = New System.Drawing.Size(480, 134)
        Me.PanelDeveloper.TabIndex = 0
        Me.PanelDeveloper.Text = "Entwickler - Mengen"
        '
        'PanelProcessingLiquid
        '
        Me.PanelProcessingLiquid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelProcessingLiquid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelProcessingLiquid.Controls.Add(Me.edProcLiquidVal)
        Me.PanelProcessingLiquid.Controls.Add(Me.edProcLiquidBar)
        Me.PanelProcessingLiquid.Controls.Add(Me.edProcLiquidEntity)
        Me.PanelProcessingLiquid.Location = New System.Drawing.Point(173, 99)
        Me.PanelProcessingLiquid.Name = "PanelProcessingLiquid"
        Me.PanelProcessingLiquid.Size = New System.Drawing.Size(302, 31)
        Me.PanelProcessingLiquid.TabIndex = 8
        Me.PanelProcessingLiquid.Visible = False
        '
        'edProcLiquidVal
        '
        Me.edProcLiquidVal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edProcLiquidVal.Location = New System.Drawing.Point(1, 1)
        Me.edProcLiquidVal.Name = "edProcLiquidVal"
        Me.edProcLiquidVal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edProcLiquidVal.Size = New System.Drawing.Size(53, 20)
        Me.edProcLiquidVal.TabIndex = 0
        '
        'edProcLiquidBar
        '
        Me.edProcLiquidBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edProcLiquidBar.EditValue = Nothing
        Me.edProcLiquidBar.Location = New System.Drawing.Point(103, 1)
        Me.edProcLiquidBar.Name = "edProcLiquidBar"
        Me.edProcLiquidBar.Properties.LargeChange = 10
        Me.edProcLiquidBar.Properties.Maximum = 250
        Me.edProcLiquidBar.Properties.ShowValueToolTip = True
        Me.edProcLiquidBar.Properties.SmallChange = 5
        Me.edProcLiquidBar.Properties.TickFrequency = 25
        Me.edProcLiquidBar.Size = New System.Drawing.Size(199, 45)
        Me.edProcLiquidBar.TabIndex = 2
        Me.edProcLiquidBar.ToolTip = "<Strg> gedrückt = Werte ändern sich um je 10 Zähler"
        '
        'edProcLiquidEntity
        '
        Me.edProcLiquidEntity.EditValue = "ml"
        Me.edProcLiquidEntity.Location = New System.Drawing.Point(60, 1)
        Me.edProcLiquidEntity.Name = "edProcLiquidEntity"
        Me.edProcLiquidEntity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edProcLiquidEntity.Properties.Items.AddRange(New Object() {"g", "ml", "%", "Teil"})
        Me.edProcLiquidEntity.Size = New System.Drawing.Size(41, 20)
        Me.edProcLiquidEntity.TabIndex = 1
        '
        'PanelCreamDeveloper
        '
        Me.PanelCreamDeveloper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelCreamDeveloper.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelCreamDeveloper.Controls.Add(Me.edCreamDevVal)
        Me.PanelCreamDeveloper.Controls.Add(Me.edCreamDevEntity)
        Me.PanelCreamDeveloper.Controls.Add(Me.edCreamDevBar)
        Me.PanelCreamDeveloper.Controls.Add(Me.edCreamDevVol)
        Me.PanelCreamDeveloper.Location = New System.Drawing.Point(114, 64)
        Me.PanelCreamDeveloper.Name = "PanelCreamDeveloper"
        Me.PanelCreamDeveloper.Size = New System.Drawing.Size(361, 30)
        Me.PanelCreamDeveloper.TabIndex = 3
        Me.PanelCreamDeveloper.Visible = False
        '
        'edCreamDevVal
        '
        Me.edCreamDevVal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edCreamDevVal.Location = New System.Drawing.Point(60, 0)
        Me.edCreamDevVal.Name = "edCreamDevVal"
        Me.edCreamDevVal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edCreamDevVal.Size = New System.Drawing.Size(53, 20)
        Me.edCreamDevVal.TabIndex = 1
        '
        'edCreamDevEntity
        '
        Me.edCreamDevEntity.EditValue = "ml"
        Me.edCreamDevEntity.Location = New System.Drawing.Point(119, 0)
        Me.edCreamDevEntity.Name = "edCreamDevEntity"
        Me.edCreamDevEntity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edCreamDevEntity.Properties.Items.AddRange(New Object() {"g", "ml", "%", "Teil"})
        Me.edCreamDevEntity.Size = New System.Drawing.Size(41, 20)
        Me.edCreamDevEntity.TabIndex = 2
        '
        'edCreamDevBar
        '
        Me.edCreamDevBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCreamDevBar.EditValue = Nothing
        Me.edCreamDevBar.Location = New System.Drawing.Point(162, 3)
        Me.edCreamDevBar.Name = "edCreamDevBar"
        Me.edCreamDevBar.Properties.LargeChange = 10
        Me.edCreamDevBar.Properties.Maximum = 250
        Me.edCreamDevBar.Properties.ShowValueToolTip = True
        Me.edCreamDevBar.Properties.SmallChange = 5
        Me.edCreamDevBar.Properties.TickFrequency = 25
        Me.edCreamDevBar.Size = New System.Drawing.Size(199, 45)
        Me.edCreamDevBar.TabIndex = 3
        Me.edCreamDevBar.ToolTip = "<Strg> gedrückt = Werte ändern sich um je 10 Zähler"
        '
        'edCreamDevVol
        '
        Me.edCreamDevVol.EditValue = "10 Vol"
        Me.edCreamDevVol.Location = New System.Drawing.Point(1, 0)
        Me.edCreamDevVol.Name = "edCreamDevVol"
        Me.edCreamDevVol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edCreamDevVol.Properties.Items.AddRange(New Object() {"5 Vol", "10 Vol", "20 Vol", "30 Vol", "40 Vol"})
        Me.edCreamDevVol.Size = New System.Drawing.Size(53, 20)
        Me.edCreamDevVol.TabIndex = 0
        '
        'PanelClearDeveloper
        '
        Me.PanelClearDeveloper.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelClearDeveloper.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelClearDeveloper.Controls.Add(Me.edClrDevVal)
        Me.PanelClearDeveloper.Controls.Add(Me.edClrDevBar)
        Me.PanelClearDeveloper.Controls.Add(Me.edClrDevVol)
        Me.PanelClearDeveloper.Controls.Add(Me.edClrDevEntity)
        Me.PanelClearDeveloper.Location = New System.Drawing.Point(114, 27)
        Me.PanelClearDeveloper.Name = "PanelClearDeveloper"
        Me.PanelClearDeveloper.Size = New System.Drawing.Size(361, 31)
        Me.PanelClearDeveloper.TabIndex = 1
        Me.PanelClearDeveloper.Visible = False
        '
        'edClrDevVal
        '
        Me.edClrDevVal.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edClrDevVal.Location = New System.Drawing.Point(60, 1)
        Me.edClrDevVal.Name = "edClrDevVal"
        Me.edClrDevVal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edClrDevVal.Size = New System.Drawing.Size(53, 20)
        Me.edClrDevVal.TabIndex = 1
        '
        'edClrDevBar
        '
        Me.edClrDevBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edClrDevBar.EditValue = Nothing
        Me.edClrDevBar.Location = New System.Drawing.Point(162, 1)
        Me.edClrDevBar.Name = "edClrDevBar"
        Me.edClrDevBar.Properties.LargeChange = 10
        Me.edClrDevBar.Properties.Maximum = 250
        Me.edClrDevBar.Properties.ShowValueToolTip = True
        Me.edClrDevBar.Properties.SmallChange = 5
        Me.edClrDevBar.Properties.TickFrequency = 25
        Me.edClrDevBar.Size = New System.Drawing.Size(199, 45)
        Me.edClrDevBar.TabIndex = 3
        Me.edClrDevBar.ToolTip = "<Strg> gedrückt = Werte ändern sich um je 10 Zähler"
        '
        'edClrDevVol
        '
        Me.edClrDevVol.EditValue = "10 Vol"
        Me.edClrDevVol.Location = New System.Drawing.Point(1, 1)
        Me.edClrDevVol.Name = "edClrDevVol"
        Me.edClrDevVol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edClrDevVol.Properties.Items.AddRange(New Object() {"5 Vol", "10 Vol", "20 Vol", "30 Vol", "40 Vol"})
        Me.edClrDevVol.Size = New System.Drawing.Size(53, 20)
        Me.edClrDevVol.TabIndex = 0
        '
        'edClrDevEntity
        '
        Me.edClrDevEntity.EditValue = "ml"
        Me.edClrDevEntity.Location = New System.Drawing.Point(119, 1)
        Me.edClrDevEntity.Name = "edClrDevEntity"
        Me.edClrDevEntity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.edClrDevEntity.Properties.Items.AddRange(New Object() {"g", "ml", "%", "Teil"})
        Me.edClrDevEntity.Size = New System.Drawing.Size(41, 20)
        Me.edClrDevEntity.TabIndex = 2
        '
        'edProcLiquidFlag
        '
        Me.edProcLiquidFlag.Location = New System.Drawing.Point(95, 100)
        Me.edProcLiquidFlag.Name = "edProcLiquidFlag"
        Me.edProcLiquidFlag.Properties.Caption = ""
        Me.edProcLiquidFlag.Size = New System.Drawing.Size(18, 18)
        Me.edProcLiquidFlag.TabIndex = 4
        '
        'edCreamDevFlag
        '
        Me.edCreamDevFlag.Location = New System.Drawing.Point(95, 66)
        Me.edCreamDevFlag.Name = "edCreamDevFlag"
        Me.edCreamDevFlag.Properties.Caption = ""
        Me.edCreamDevFlag.Size = New System.Drawing.Size(18, 18)
        Me.edCreamDevFlag.TabIndex = 2
        '
        'edClrDevFlag
        '
        Me.edClrDevFlag.Location = New System.Drawing.Point(95, 30)
        Me.edClrDevFlag.MenuManager = Me.RibbonControl
        Me.edClrDevFlag.Name = "edClrDevFlag"
        Me.edClrDevFlag.Properties.Caption = ""
        Me.edClrDevFlag.Size = New System.Drawing.Size(18, 18)
        Me.edClrDevFlag.TabIndex = 0
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(12, 103)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl8.TabIndex = 1
        Me.LabelControl8.Text = "Processing Liquid"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(12, 67)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl7.TabIndex = 1
        Me.LabelControl7.Text = "Cream Developer"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 31)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Clear Developer"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "kllckety.png")
        Me.ImageList1.Images.SetKeyName(1, "theColor_16.png")
        Me.ImageList1.Images.SetKeyName(2, "Ink_16.jpg")
        '
        'PanelControl2
        '
        Me.PanelControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl2.Controls.Add(Me.PanelDeveloper)
        Me.PanelControl2.Controls.Add(Me.ColorGrid)
        Me.PanelControl2.Controls.Add(Me.PanelColorPart)
        Me.PanelControl2.Location = New System.Drawing.Point(302, 148)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(490, 467)
        Me.PanelControl2.TabIndex = 4
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DlgPMColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 638)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 639)
        Me.Name = "DlgPMColor"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "DravaTro® Color Chooser"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelColorPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelColorPart.ResumeLayout(False)
        Me.PanelColorPart.PerformLayout()
        CType(Me.edIngAmountBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIngAmountBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIngAmountVal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIngSeries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIngAmountEntity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIngTone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIngColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelDeveloper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDeveloper.ResumeLayout(False)
        Me.PanelDeveloper.PerformLayout()
        CType(Me.PanelProcessingLiquid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelProcessingLiquid.ResumeLayout(False)
        CType(Me.edProcLiquidVal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edProcLiquidBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edProcLiquidBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edProcLiquidEntity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelCreamDeveloper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCreamDeveloper.ResumeLayout(False)
        CType(Me.edCreamDevVal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCreamDevEntity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCreamDevBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCreamDevBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCreamDevVol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelClearDeveloper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelClearDeveloper.ResumeLayout(False)
        CType(Me.edClrDevVal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edClrDevBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edClrDevBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edClrDevVol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edClrDevEntity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edProcLiquidFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edCreamDevFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edClrDevFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents RBarOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RBarCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RBarNewFormula As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RBarDeleteFormula As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibGrpColorParts As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RBarDelIng As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem18 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem21 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem22 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RBarNewIng As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents edIngTone As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents edIngColor As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents edIngAmountVal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cmdColorBars As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents edIngAmountEntity As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents edIngSeries As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelColorPart As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents edIngAmountBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents PanelDeveloper As DevExpress.XtraEditors.GroupControl
    Friend WithEvents edProcLiquidBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents edCreamDevBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents edClrDevBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents edProcLiquidVal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents edCreamDevVal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents edClrDevVal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents edProcLiquidEntity As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents edCreamDevEntity As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents edClrDevEntity As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents edCreamDevVol As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents edClrDevVol As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ColorGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents ColorGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents edProcLiquidFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents edCreamDevFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents edClrDevFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelProcessingLiquid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelCreamDeveloper As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelClearDeveloper As DevExpress.XtraEditors.PanelControl
    Friend WithEvents RBarCalculate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
