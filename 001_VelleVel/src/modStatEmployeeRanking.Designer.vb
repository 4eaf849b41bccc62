<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModStatEmployeeRanking
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModStatEmployeeRanking))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.DateLabel = New DevExpress.XtraEditors.LabelControl()
        Me.Headline = New DevExpress.XtraEditors.LabelControl()
        Me.RankingGridControl = New DevExpress.XtraGrid.GridControl()
        Me.RankingGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ListPlatinum = New DevExpress.XtraEditors.ListBoxControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.ListGold = New DevExpress.XtraEditors.ListBoxControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ListSilver = New DevExpress.XtraEditors.ListBoxControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.ListHomework = New DevExpress.XtraEditors.ListBoxControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.RankingGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RankingGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListPlatinum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ListGold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ListSilver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.ListHomework, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(7, 7)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.PictureEdit1.Size = New System.Drawing.Size(198, 57)
        Me.PictureEdit1.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.Controls.Add(Me.DateLabel)
        Me.PanelControl1.Controls.Add(Me.Headline)
        Me.PanelControl1.Controls.Add(Me.PictureEdit1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1070, 76)
        Me.PanelControl1.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.Appearance.Options.UseFont = True
        Me.DateLabel.Location = New System.Drawing.Point(321, 39)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(21, 14)
        Me.DateLabel.TabIndex = 1
        Me.DateLabel.Text = "date"
        '
        'Headline
        '
        Me.Headline.Appearance.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Headline.Appearance.Options.UseFont = True
        Me.Headline.Location = New System.Drawing.Point(320, 13)
        Me.Headline.Name = "Headline"
        Me.Headline.Size = New System.Drawing.Size(75, 18)
        Me.Headline.TabIndex = 1
        Me.Headline.Text = "PM Report"
        '
        'RankingGridControl
        '
        Me.RankingGridControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RankingGridControl.Location = New System.Drawing.Point(17, 15)
        Me.RankingGridControl.MainView = Me.RankingGridView
        Me.RankingGridControl.Name = "RankingGridControl"
        Me.RankingGridControl.Size = New System.Drawing.Size(865, 271)
        Me.RankingGridControl.TabIndex = 3
        Me.RankingGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.RankingGridView, Me.GridView2})
        '
        'RankingGridView
        '
        Me.RankingGridView.Appearance.Empty.BackColor = System.Drawing.Color.Transparent
        Me.RankingGridView.Appearance.Empty.Options.UseBackColor = True
        Me.RankingGridView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.RankingGridView.GridControl = Me.RankingGridControl
        Me.RankingGridView.Name = "RankingGridView"
        Me.RankingGridView.OptionsBehavior.Editable = False
        Me.RankingGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RankingGridView.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.RankingGridView.OptionsView.ShowDetailButtons = False
        Me.RankingGridView.OptionsView.ShowGroupPanel = False
        Me.RankingGridView.OptionsView.ShowIndicator = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.RankingGridControl
        Me.GridView2.Name = "GridView2"
        '
        'ListPlatinum
        '
        Me.ListPlatinum.Appearance.BackColor = System.Drawing.Color.SkyBlue
        Me.ListPlatinum.Appearance.Options.UseBackColor = True
        Me.ListPlatinum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListPlatinum.Location = New System.Drawing.Point(2, 22)
        Me.ListPlatinum.Name = "ListPlatinum"
        Me.ListPlatinum.Size = New System.Drawing.Size(196, 168)
        ToolTipTitleItem1.Text = "PLATIN Status"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "... wird erreicht, wenn die Mitarbeiterin / der Mitarbeiter in allen 3 Kategorien" & _
    " über dem Salondurchschnitt liegt."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.ListPlatinum.SuperTip = SuperToolTip1
        Me.ListPlatinum.TabIndex = 4
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.ListPlatinum)
        Me.GroupControl1.Location = New System.Drawing.Point(17, 14)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(200, 192)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = "PLATIN Status"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.ListGold)
        Me.GroupControl2.Location = New System.Drawing.Point(239, 36)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(200, 170)
        Me.GroupControl2.TabIndex = 5
        Me.GroupControl2.Text = "GOLD Status"
        '
        'ListGold
        '
        Me.ListGold.Appearance.BackColor = System.Drawing.Color.Gold
        Me.ListGold.Appearance.Options.UseBackColor = True
        Me.ListGold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListGold.Location = New System.Drawing.Point(2, 22)
        Me.ListGold.Name = "ListGold"
        Me.ListGold.Size = New System.Drawing.Size(196, 146)
        ToolTipTitleItem2.Text = "GOLD Status"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "... wird erreicht, wenn die Mitarbeiterin / der Mitarbeiter in 2 Kategorien über " & _
    "dem Salondurchschnitt liegt."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.ListGold.SuperTip = SuperToolTip2
        Me.ListGold.TabIndex = 4
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.ListSilver)
        Me.GroupControl3.Location = New System.Drawing.Point(463, 58)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(200, 148)
        Me.GroupControl3.TabIndex = 5
        Me.GroupControl3.Text = "SILBER Status"
        '
        'ListSilver
        '
        Me.ListSilver.Appearance.BackColor = System.Drawing.Color.Silver
        Me.ListSilver.Appearance.Options.UseBackColor = True
        Me.ListSilver.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListSilver.Location = New System.Drawing.Point(2, 22)
        Me.ListSilver.Name = "ListSilver"
        Me.ListSilver.Size = New System.Drawing.Size(196, 124)
        ToolTipTitleItem3.Text = "SILBER Status"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "... wird erreicht, wenn die Mitarbeiterin / der Mitarbeiter in 1 Kategorie über d" & _
    "em Salondurchschnitt liegt."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.ListSilver.SuperTip = SuperToolTip3
        Me.ListSilver.TabIndex = 4
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.ListHomework)
        Me.GroupControl4.Location = New System.Drawing.Point(684, 80)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(200, 126)
        Me.GroupControl4.TabIndex = 5
        Me.GroupControl4.Text = "Hausaufgaben Status"
        '
        'ListHomework
        '
        Me.ListHomework.Appearance.BackColor = System.Drawing.Color.LightSalmon
        Me.ListHomework.Appearance.Options.UseBackColor = True
        Me.ListHomework.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListHomework.Location = New System.Drawing.Point(2, 22)
        Me.ListHomework.Name = "ListHomework"
        Me.ListHomework.Size = New System.Drawing.Size(196, 102)
        ToolTipTitleItem4.Text = "Hausaufgaben Status"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "... wird erreicht, wenn die Mitarbeiterin / der Mitarbeiter in allen 3 Kategorien " & _
    "unter dem Salondurchschnitt liegt."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.ListHomework.SuperTip = SuperToolTip4
        Me.ListHomework.TabIndex = 4
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.MinimumSize = New System.Drawing.Size(920, 524)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.RankingGridControl)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl4)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1070, 524)
        Me.SplitContainerControl1.SplitterPosition = 293
        Me.SplitContainerControl1.TabIndex = 6
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.AutoScrollMinSize = New System.Drawing.Size(920, 524)
        Me.XtraScrollableControl1.Controls.Add(Me.SplitContainerControl1)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 76)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(1070, 524)
        Me.XtraScrollableControl1.TabIndex = 7
        '
        'ModStatEmployeeRanking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.XtraScrollableControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "ModStatEmployeeRanking"
        Me.Size = New System.Drawing.Size(1070, 600)
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.RankingGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RankingGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListPlatinum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.ListGold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.ListSilver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.ListHomework, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Headline As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RankingGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents RankingGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ListPlatinum As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ListGold As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ListSilver As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ListHomework As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents DateLabel As DevExpress.XtraEditors.LabelControl

End Class
