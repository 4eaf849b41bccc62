' Edits one color recipe: a grid of color parts, plus clear developer, cream developer and
' processing liquid entries. Editors write into the selected grid row and its matching PMColorPart
' through saveCurrentIngredientToList, saveIngredientToList and SaveColorPart. Grid row i and
' currentColorFormula.colors(i) must stay aligned, so every add and delete touches both at the
' same index. The updating flag blocks saves while the dialog is built and while row values are
' loaded into the editors. Slider and spin editors mirror each other, and holding Ctrl snaps
' slider values down to multiples of 10.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base

Public Class DlgPMColor

    ''' <summary>
    ''' Filled on load from pmProducts. RBarNewIng_ItemClick takes entry 0 as the default series, so
    ''' adding an ingredient needs at least one series.
    ''' </summary>
    Private series As List(Of String)
    Private colors As List(Of String)
    Private tones As List(Of String)
    ''' <summary>
    ''' Created in Load, so it stays Nothing until then, which is why the save methods test for
    ''' Nothing. Its row order equals the order of currentColorFormula.colors.
    ''' </summary>
    Private colorTab As CMultiColumnSimpleGrid

    ''' <summary>
    ''' The constructor adds currentColorFormula as the recipe's first formula, and the developer
    ''' handlers reach it as formulas(0).
    ''' </summary>
    Private receipe As New PMColorReceipe
    Dim currentColorFormula As New PMColorFormula
    Private currentColorPart As PMColorPart

    ''' <summary>
    ''' True from the constructor until Load succeeds, and again while FocusedRowChanged fills the
    ''' editors. While True, saveIngredientToList returns at once, so editor changes made by code do
    ''' not overwrite grid rows or parts.
    ''' </summary>
    Private updating As Boolean = False

    ''' <summary>
    ''' Set by the form's KeyDown and KeyUp handlers and read by Bar_EditValueChanging.
    ''' </summary>
    Private CtrlPressed As Boolean

    Public ReadOnly Property TheReceipe() As PMColorReceipe
        Get
            Return receipe
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        ' Raised before InitializeComponent, so editor change events fired while the designer sets
        ' initial values save nothing.
        updating = True
        receipe.Add(currentColorFormula)

        InitializeComponent()
    End Sub

    Private Sub DlgPMColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            '===============================================================
            '  Set list content
            Dim items = edIngSeries.Properties.Items
            items.Clear()

            ' The series list feeds the series editor; the color and tone lists are loaded later,
            ' once a series or color is chosen.
            series = pmProducts.getProductSeries()
            If series.Count > 0 Then
                For Each s As String In series
                    items.Add(s)
                Next
            End If

            '===============================================================
            '  Set column content
            Dim colID, colHead As List(Of String)
            colID = New List(Of String)
            colID.Add("series")
            colID.Add("color")
            colID.Add("tone")
            colID.Add("amount")
            colID.Add("entity")

            colHead = New List(Of String)
            colHead.Add("Serie")
            colHead.Add("Farbe")
            colHead.Add("Farbton")
            colHead.Add("Menge")
            colHead.Add("Einh.")

            ' The column IDs are the keys for WidthColumn and GetRowColumnValue. Every content
            ' list given to AddToList or UpdateRow must use this same order: series, color, tone,
            ' amount, entity.
            colorTab = New CMultiColumnSimpleGrid(ColorGrid, colID, colHead)

            '===============================================================
            '  Optimize column widthes
            colorTab.WidthColumn("amount", 50)
            colorTab.WidthColumn("entity", 50)

            '===============================================================
            '  Activate column sorting
            colorTab.AllowSortAllColumns(DevExpress.Utils.DefaultBoolean.False)

            ' If any step above throws, this line is skipped: the dialog shows why and closes.
            updating = False

        Catch ex As Exception
            MsgBox("Der Dialog konnte nicht geöffnet werden. Ursache: " & ex.Message)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a part whose series is the first loaded series. The grid row is added before the part,
    ''' so addIngredientToList still sees the old part count. With no parts yet, it saves nothing.
    ''' </summary>
    Private Sub RBarNewIng_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarNewIng.ItemClick
        PanelColorPart.Enabled = True
        PanelDeveloper.Enabled = True

        Dim colorPart As New PMColorPart

        colorPart.series = series.Item(0)

        Call addIngredientToList(colorPart)

        currentColorFormula.Add(colorPart)

        ' Selecting the new last row raises FocusedRowChanged. That handler first saves the
        ' editors into the previously focused row, then loads the new row's values into the
        ' editors.
        colorTab.SelectRow(colorTab.RowCount() - 1)
    End Sub

    Private Sub RBarDelIng_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarDelIng.ItemClick
        If colorTab.RowCount > 0 Then
            ' The index is read before the row is removed, so the same position is removed from
            ' the parts list and grid and list stay aligned.
            Dim row As Integer = colorTab.GetSelectedRow()
            colorTab.RemoveSelected()
            currentColorFormula.colors.RemoveAt(row)
        End If
        SetNoColorPart()
    End Sub

    ''' <summary>
    ''' Acts only when the grid is empty. Unchecking the three flags raises their CheckedChanged
    ''' handlers, which hide the panels and store used = False in formula 0's entries.
    ''' </summary>
    Private Sub SetNoColorPart()
        If colorTab.RowCount = 0 Then
            edIngSeries.Text = ""
            edIngColor.Text = ""
            edIngTone.Text = ""
            edIngAmountVal.EditValue = 0
            PanelColorPart.Enabled = False
            PanelDeveloper.Enabled = False
            edClrDevFlag.Checked = False
            edCreamDevFlag.Checked = False
            edProcLiquidFlag.Checked = False
        End If
    End Sub

    Private Sub RBarOK_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarOK.ItemClick

        ' DialogResult is set before Close so the caller of ShowDialog gets OK; Cancel below works
        ' the same way.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub RBarCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarCancel.ItemClick

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub cmdColorBars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorBars.Click
        ' The selector's series, color and tone are copied into the editors only when it closes
        ' with OK.
        Using dlgColorBars As New DlgColorBarSelector
            If dlgColorBars.ShowDialog = Windows.Forms.DialogResult.OK Then

                edIngSeries.Text = dlgColorBars.theSeries
                edIngColor.Text = dlgColorBars.theColor
                edIngTone.Text = dlgColorBars.theTone

            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reloads the color choices for the chosen series and preselects the first one. An empty list
    ''' leaves the color text unchanged. Any exception, such as a failing lookup, is swallowed,
    ''' which leaves the list cleared and the row unsaved.
    ''' </summary>
    Private Sub edSeries_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngSeries.SelectedValueChanged
        Try
            Dim items = edIngColor.Properties.Items
            items.Clear()

            colors = pmProducts.getProductColor(edIngSeries.Text)

            If colors.Count > 0 Then
                For Each s As String In colors
                    items.Add(s)
                Next
                edIngColor.Text = colors.Item(0)
            End If
            saveCurrentIngredientToList()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Tones are tested for Nothing, not for Count. An empty list therefore reaches Item(0), which
    ''' throws; the empty Catch swallows this and the save below is skipped.
    ''' </summary>
    Private Sub edColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngColor.SelectedIndexChanged
        Try
            Dim items = edIngTone.Properties.Items
            items.Clear()

            tones = pmProducts.getProductTone(edIngSeries.Text, edIngColor.Text)

            If Not tones Is Nothing Then
                For Each s As String In tones
                    items.Add(s)
                Next
                edIngTone.Text = tones.Item(0)
            End If
            saveCurrentIngredientToList()

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Each ingredient editor change is written into the selected row and its part at once.
    ''' </summary>
    Private Sub edIngTone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngTone.SelectedIndexChanged
        saveCurrentIngredientToList()
    End Sub

    Private Sub edIngAmountVal_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountVal.EditValueChanged
        saveCurrentIngredientToList()
    End Sub

    Private Sub edIngAmountEntity_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountEntity.EditValueChanged
        saveCurrentIngredientToList()
    End Sub


    ''' <summary>
    ''' Slider changes copy straight into the spin editor. The reverse copy runs only on mouse-up
    ''' and key-up of the spin editor; the three pairs below work the same way.
    ''' </summary>
    Private Sub edClrDevBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edClrDevBar.EditValueChanged
        edClrDevVal.EditValue = edClrDevBar.EditValue
    End Sub


    Private Sub edClrDevVal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edClrDevVal.MouseUp
        edClrDevBar.EditValue = edClrDevVal.EditValue
    End Sub

    Private Sub edClrDevVal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edClrDevVal.KeyUp
        edClrDevBar.EditValue = edClrDevVal.EditValue
    End Sub

    Private Sub edCreamDevBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCreamDevBar.EditValueChanged
        edCreamDevVal.EditValue = edCreamDevBar.EditValue
    End Sub


    Private Sub edCreamDevVal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edCreamDevVal.MouseUp
        edCreamDevBar.EditValue = edCreamDevVal.EditValue
    End Sub

    Private Sub edCreamDevVal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edCreamDevVal.KeyUp
        edCreamDevBar.EditValue = edCreamDevVal.EditValue
    End Sub

    Private Sub edProcLiquidBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edProcLiquidBar.EditValueChanged
        edProcLiquidVal.EditValue = edProcLiquidBar.EditValue
    End Sub

    Private Sub edProcLiquidVal_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edProcLiquidVal.MouseUp
        edProcLiquidBar.EditValue = edProcLiquidVal.EditValue

    End Sub

    Private Sub edProcLiquidVal_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edProcLiquidVal.KeyUp
        edProcLiquidBar.EditValue = edProcLiquidVal.EditValue
    End Sub

    Private Sub edIngAmountBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountBar.EditValueChanged
        edIngAmountVal.EditValue = edIngAmountBar.EditValue
    End Sub

    Private Sub edIngAmountVal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edIngAmountVal.MouseUp
        edIngAmountBar.EditValue = edIngAmountVal.EditValue
    End Sub

    Private Sub edIngAmountVal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edIngAmountVal.KeyUp
        edIngAmountBar.EditValue = edIngAmountVal.EditValue
    End Sub

    ''' <summary>
    ''' Builds the row in grid column order, with the amount as text. The part is not added to
    ''' currentColorFormula here; the caller does that.
    ''' </summary>
    Private Sub addIngredientToList(ByVal colpart As PMColorPart)
        If Not colpart Is Nothing Then
            Dim content As New List(Of String)
            content.Add(colpart.series)
            content.Add(colpart.color)
            content.Add(colpart.tone)
            content.Add(colpart.amount.ToString)
            content.Add(colpart.entity)

            colorTab.AddToList(content)

            If currentColorFormula.colors.Count > 0 Then
                ' Saves the editor values into the selected row and its part, not into the row
                ' added just above.
                saveCurrentIngredientToList()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the editors into grid row "row" and into colors(row). A negative row means no row is
    ''' given and nothing is written. A row of zero or more must also be a valid index into colors.
    ''' </summary>
    Private Sub saveIngredientToList(ByVal row As Integer)
        Dim content As List(Of String)

        If updating Then
            Exit Sub
        ElseIf colorTab Is Nothing Then
            Exit Sub
        End If

        content = New List(Of String)
        content.Add(edIngSeries.Text)
        content.Add(edIngColor.Text)
        content.Add(edIngTone.Text)
        ' The grid keeps the spin editor's text, while SaveColorPart stores its EditValue.
        ' FocusedRowChanged turns this text back into a number with Val.
        content.Add(edIngAmountVal.Text)
        content.Add(edIngAmountEntity.Text)

        If row < 0 Then
            Exit Sub
        End If

        colorTab.UpdateRow(row, content)

        ' The part of the row just written, which is not the selected row when the focus moves on.
        SaveColorPart(currentColorFormula.colors(row))

    End Sub

    ''' <summary>
    ''' Copies every editor into the part, overwriting all five fields, and takes the amount as the
    ''' raw EditValue.
    ''' </summary>
    Private Sub SaveColorPart(ByVal part As PMColorPart)
        part.series = edIngSeries.Text
        part.color = edIngColor.Text
        part.tone = edIngTone.Text
        part.amount = edIngAmountVal.EditValue
        part.entity = edIngAmountEntity.Text


    End Sub

    ''' <summary>
    ''' Targets the row selected now. For a focus change, FocusedRowChanged instead passes the
    ''' previous row.
    ''' </summary>
    Private Sub saveCurrentIngredientToList()
        If Not updating Then
            If Not colorTab Is Nothing Then
                Dim i As Integer = colorTab.GetSelectedRow()

                '  Saving changes back to the current color part value
                saveIngredientToList(i)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The previous row is saved first, while the editors still show its values. The new row is
    ''' loaded afterwards with updating set True, so the editor change events raised by the loading
    ''' write nothing back.
    ''' </summary>
    Private Sub ColorGridView_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles ColorGridView.FocusedRowChanged
        Dim remember = False

        If updating Then
            ' If updating was already True, for example during construction, it is kept True
            ' afterwards instead of being reset.
            remember = True
        End If

        If e.PrevFocusedRowHandle >= 0 Then

            '  Saving changes back to the previours color part value
            saveIngredientToList(e.PrevFocusedRowHandle)

        End If

        If e.FocusedRowHandle >= 0 Then

            updating = True
            edIngSeries.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "series")
            edIngColor.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "color")
            edIngTone.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "tone")
            ' Val reads the leading number of the stored text: "25" gives 25, and text without a
            ' leading number gives 0.
            edIngAmountVal.EditValue = Val(colorTab.GetRowColumnValue(e.FocusedRowHandle, "amount"))
            ' Set directly because the spin editor copies into the slider only on mouse-up or
            ' key-up.
            edIngAmountBar.EditValue = edIngAmountVal.EditValue
            edIngAmountEntity.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "entity")

            If Not remember Then
                updating = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggling the flag shows or hides the panel and rewrites all four fields of formula 0's clear
    ''' developer. The stored entry then matches the editors even if none of them has changed.
    ''' </summary>
    Private Sub edClrDevFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edClrDevFlag.CheckedChanged
        PanelClearDeveloper.Visible = edClrDevFlag.Checked
        Dim devPart As PMColorDeveloper
        devPart = receipe.formulas(0).clearDeveloper
        devPart.used = edClrDevFlag.Checked
        devPart.name = edClrDevVol.Text
        devPart.amount = edClrDevVal.EditValue
        devPart.entity = edClrDevEntity.Text

    End Sub

    Private Sub edCreamDevFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCreamDevFlag.CheckedChanged
        PanelCreamDeveloper.Visible = edCreamDevFlag.Checked
        Dim devPart As PMColorDeveloper
        devPart = receipe.formulas(0).creamDeveloper
        devPart.used = edCreamDevFlag.Checked
        devPart.name = edCreamDevVol.Text
        devPart.amount = edCreamDevVal.EditValue
        devPart.entity = edCreamDevEntity.Text

    End Sub

    Private Sub edProcLiquidFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edProcLiquidFlag.CheckedChanged
        PanelProcessingLiquid.Visible = edProcLiquidFlag.Checked
        Dim devPart As PMColorDeveloper
        devPart = receipe.formulas(0).processingLiquid
        devPart.used = edProcLiquidFlag.Checked
        ' The processing liquid has no volume selector, so its name is always stored empty, both
        ' here and in edProcLiquid_EditValueChanged.
        devPart.name = ""
        devPart.amount = edProcLiquidVal.EditValue
        devPart.entity = edProcLiquidEntity.Text

    End Sub


    Private Sub edIngAmountEntity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountEntity.SelectedIndexChanged


        ' A percentage is capped at 100; every other unit is capped at 180 on both the slider and
        ' the spin editor.
        If edIngAmountEntity.Text = "%" Then
            edIngAmountBar.Properties.Maximum = 100
            edIngAmountVal.Properties.MaxValue = 100
        Else
            edIngAmountBar.Properties.Maximum = 180
            edIngAmountVal.Properties.MaxValue = 180
        End If

    End Sub

    ''' <summary>
    ''' Sets Enabled on the item of each link in the ribbon group, in link order.
    ''' </summary>
    Private Sub RibbonGroupEnable(ByVal rp As DevExpress.XtraBars.Ribbon.RibbonPageGroup, ByVal enable As Boolean)
        Dim rpItems = rp.ItemLinks
        For i As Integer = 0 To rpItems.Count - 1
            rpItems(i).Item.Enabled = enable
        Next
    End Sub


    ''' <summary>
    ''' Any change to value, unit or volume rewrites the whole entry, including the used flag. The
    ''' entry therefore follows the editors even while its flag is unchecked.
    ''' </summary>
    Private Sub edClrDev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edClrDevVal.EditValueChanged, edClrDevEntity.EditValueChanged, edClrDevVol.SelectedIndexChanged
        Dim devPart As PMColorDeveloper
        devPart = receipe.formulas(0).clearDeveloper
        devPart.used = edClrDevFlag.Checked
        devPart.name = edClrDevVol.Text
        devPart.amount = edClrDevVal.EditValue
        devPart.entity = edClrDevEntity.Text
    End Sub

    Private Sub edCreamDev_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCreamDevVal.EditValueChanged, edCreamDevEntity.EditValueChanged, edCreamDevVol.EditValueChanged
        Dim devPart As PMColorDeveloper
        devPart = receipe.formulas(0).creamDeveloper
        devPart.used = edCreamDevFlag.Checked
        devPart.name = edCreamDevVol.Text
        devPart.amount = edCreamDevVal.EditValue
        devPart.entity = edCreamDevEntity.Text
    End Sub

    Private Sub edProcLiquid_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edProcLiquidVal.EditValueChanged, edProcLiquidEntity.EditValueChanged
        Dim devPart As PMColorDeveloper
        devPart = receipe.formulas(0).processingLiquid
        devPart.used = edProcLiquidFlag.Checked
        devPart.name = ""
        devPart.amount = edProcLiquidVal.EditValue
        devPart.entity = edProcLiquidEntity.Text
    End Sub

    Private Sub Bar_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles edProcLiquidBar.EditValueChanging, edCreamDevBar.EditValueChanging, edClrDevBar.EditValueChanging, edIngAmountBar.EditValueChanging
        ' Applies to all four sliders: while Ctrl is down, 47 becomes Floor(4.7) * 10 = 40, and 40
        ' stays 40.
        If CtrlPressed Then
            'teilbar durch 10 abrunden
            e.NewValue = Math.Floor(e.NewValue / 10) * 10
        End If
    End Sub

    Private Sub DlgPMColor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' e.Control reports whether Ctrl is down when the key event occurs. Releasing Ctrl gives a
        ' KeyUp with Control False, which ends the snapping.
        CtrlPressed = e.Control
    End Sub

    Private Sub DlgPMColor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        CtrlPressed = e.Control
    End Sub

End Class
