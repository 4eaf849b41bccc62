' Edits a receipe made of color formulas, each holding an ordered list of color parts plus
' formula-level amount, remark and three optional developer or liquid additives. The edColors list
' shows one entry per formula in receipe order, and the selected entry becomes
' currentColorFormula; FillColorFormulaInForm copies it into the editors and rebuilds the grid
' with one row per part. Edits flow back at once through change handlers: part editors go through
' saveCurrentIngredientToList into the selected grid row and its part, and formula editors go
' through SaveColorFormulaToList. The updating flag must be set whenever code, rather than the
' user, fills editors, or those handlers would write half-loaded values into the model.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls

Public Class DlgPMColorFormula
    ''' <summary>
    ''' Choice lists last fetched from pmProducts for the series, color and tone combo boxes; colors
    ''' and tones are replaced each time the series or color changes.
    ''' </summary>
    Private series As List(Of String)
    Private colors As List(Of String)
    Private tones As List(Of String)
    ''' <summary>
    ''' Grid wrapper whose row index is also the index into currentColorFormula.colors; rows are
    ''' added in list order and sorting is turned off in Load to keep that match.
    ''' </summary>
    Private colorTab As CMultiColumnSimpleGrid
    ''' <summary>
    ''' Created once with the dialog and edited in place; its formulas are kept in the same order as
    ''' the entries of edColors.
    ''' </summary>
    Private receipe As PMColorReceipe = New PMColorReceipe
    Private currentColorFormula As PMColorFormula
    Private currentColorPart As PMColorPart

    ''' <summary>
    ''' Set while code fills editors; the save paths check it and do nothing while it is True.
    ''' </summary>
    Private updating As Boolean = False
    ''' <summary>
    ''' Returns the same receipe the dialog edits live, so after ShowDialog it holds every change
    ''' made.
    ''' </summary>
    Public ReadOnly Property TheReceipe() As PMColorReceipe
        Get
            Return receipe
        End Get
    End Property

    ''' <summary>
    ''' Starts with updating set so change events raised before Load has built the grid do not try
    ''' to save; Load clears it.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        updating = True
    End Sub

    Private Sub DlgPMColorFormula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' The series list is loaded once here; colors and tones are loaded on demand from the
            ' selected series and color.
            Dim t = edIngSeries.Properties.Items
            t.Clear()

            series = pmProducts.getProductSeries()
            If series.Count > 0 Then
                For Each a In series
                    t.Add(a)
                Next
            End If

            ' init color formula
            Dim columnKeys As New List(Of String)
            ' GetRowColumnValue reads cells by these keys, and the positional line lists built
            ' elsewhere must follow this same order: series, color, tone, amount, entity.
            columnKeys.Add("series")
            columnKeys.Add("color")
            columnKeys.Add("tone")
            columnKeys.Add("amount")
            columnKeys.Add("entity")

            Dim columnHeads As New List(Of String)
            columnHeads.Add("Serie")
            columnHeads.Add("Farbe")
            columnHeads.Add("Farbton")
            columnHeads.Add("Menge")
            columnHeads.Add("Einh.")

            colorTab = New CMultiColumnSimpleGrid(ColorGrid, columnKeys, columnHeads)
            colorTab.WidthColumn("amount", 50)
            colorTab.WidthColumn("entity", 50)
            ' Sorting stays off because a sorted grid would no longer map row N to colors(N).
            colorTab.AllowSortAllColumns(DevExpress.Utils.DefaultBoolean.False)
            ' Nothing can be edited until a formula exists; RBarNewFormula enables these panels
            ' and the part group.
            SplitContainer.Panel2.Enabled = False
            PanelColor.Enabled = False

            updating = False

            RibbonGroupEnable(RibGrpColorParts, False)


        Catch ex As Exception
            ' Without the grid and the cleared updating flag the editor would save nothing.
            MsgBox("Der Dialog konnte nicht geöffnet werden. Ursache: " & ex.Message)
            Me.Close()
        End Try
    End Sub

    Private Sub RBarNewIng_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarNewIng.ItemClick
        Dim part As New PMColorPart
        ' Row first, part second, then the last row is selected: focusing it fires
        ' ColorGridView_FocusedRowChanged, which saves the previous row and loads the new part's
        ' values into the editors.
        part.series = series(0)
        addIngredientToList(part)

        currentColorFormula.Add(part)
        colorTab.SelectRow(colorTab.RowCount - 1)
    End Sub

    Private Sub RBarDelIng_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarDelIng.ItemClick
        ' Removes the selected grid row and its part; SetNoColorPart then clears the editors if that was
        ' the last one.
        If colorTab.RowCount > 0 Then
            ' The selected row index is read before removal because the same number is the index
            ' of the part to drop from colors.
            Dim row As Integer = colorTab.GetSelectedRow()
            colorTab.RemoveSelected()
            currentColorFormula.colors.RemoveAt(row)
        End If

        SetNoColorPart()
    End Sub

    ''' <summary>
    ''' Does nothing while rows remain; otherwise resets the part editors to empty text and zero and
    ''' locks the part and developer panels until a part is added.
    ''' </summary>
    Private Sub SetNoColorPart()
        If colorTab.RowCount = 0 Then
            edIngSeries.Text = ""
            edIngColor.Text = ""
            edIngTone.Text = ""
            edIngAmountVal.EditValue = 0
            PanelColorPart.Enabled = False
            PanelDeveloper.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Edits already live in receipe, so OK only sets the dialog result.
    ''' </summary>
    Private Sub RBarOK_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarOK.ItemClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel does not undo the edits already made to receipe; the caller has to act on
    ''' DialogResult.
    ''' </summary>
    Private Sub RBarCancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarCancel.ItemClick
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdColorBars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColorBars.Click

        ' Series, color and tone are set in that order: if the series and color handlers run, they
        ' preset the color and tone to the first list entry, and the later assignments then
        ' restore the selector's choice.
        Using d As New DlgColorBarSelector()
            If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
                edIngSeries.Text = d.theSeries
                edIngColor.Text = d.theColor
                edIngTone.Text = d.theTone
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Refills the color choices for the chosen series and preselects the first one, which can in
    ''' turn refresh the tones, then stores the editors into the selected part. Any exception is
    ''' swallowed and the save is skipped.
    ''' </summary>
    Private Sub edSeries_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngSeries.SelectedValueChanged
        Try

            Dim c = edIngColor.Properties.Items
            c.Clear()

            colors = pmProducts.getProductColor(edIngSeries.Text)
            If colors.Count > 0 Then
                For Each a In colors
                    c.Add(a)
                Next
                edIngColor.Text = colors(0)
            End If

            saveCurrentIngredientToList()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same cascade one level down: tones for series plus color, first tone preselected, then the
    ''' part is saved. An exception from the lookup or list leaves the tones as far as they were
    ''' filled and skips the save.
    ''' </summary>
    Private Sub edColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngColor.SelectedIndexChanged
        Try

            Dim c = edIngTone.Properties.Items
            c.Clear()

            tones = pmProducts.getProductTone(edIngSeries.Text, edIngColor.Text)
            If tones IsNot Nothing Then
                For Each a In tones
                    c.Add(a)
                Next
                edIngTone.Text = tones(0)
            End If

            saveCurrentIngredientToList()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub edIngTone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngTone.SelectedIndexChanged
        ' Every part-level editor change writes the whole editor set into the selected row and
        ' part, not just the changed field.
        saveCurrentIngredientToList()
    End Sub

    Private Sub edIngAmountVal_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountVal.EditValueChanged
        saveCurrentIngredientToList()
    End Sub

    Private Sub edIngAmountEntity_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountEntity.EditValueChanged
        saveCurrentIngredientToList()
    End Sub

    ''' <summary>
    ''' Track bar and spin edit pairs are mirrored by hand: a bar change copies into the spin edit
    ''' on every change, while the spin edit copies back to the bar only on mouse-up and key-up.
    ''' </summary>
    Private Sub edClrDevBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edClrDevBar.EditValueChanged
        edClrDevVal.EditValue = edClrDevBar.EditValue
    End Sub

    Private Sub edClrDevVal_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edClrDevVal.MouseUp
        edClrDevBar.EditValue = edClrDevVal.EditValue
    End Sub

    Private Sub edClrDevVal_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edClrDevVal.KeyUp
        edClrDevBar.EditValue = edClrDevVal.EditValue
    End Sub

    Private Sub edCreamDevBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCreamDevBar.EditValueChanged
        edCreamDevVal.EditValue = edCreamDevBar.EditValue
    End Sub

    Private Sub edCreamDevVal_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edCreamDevVal.MouseUp
        edCreamDevBar.EditValue = edCreamDevVal.EditValue
    End Sub

    Private Sub edCreamDevVal_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edCreamDevVal.KeyUp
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

    ''' <summary>
    ''' Dragging the ingredient bar sets edIngAmountVal, whose EditValueChanged then saves the part,
    ''' so the model follows the bar as it moves.
    ''' </summary>
    Private Sub edIngAmountBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountBar.EditValueChanged
        edIngAmountVal.EditValue = edIngAmountBar.EditValue
    End Sub

    Private Sub edIngAmountVal_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edIngAmountVal.MouseUp
        edIngAmountBar.EditValue = edIngAmountVal.EditValue
    End Sub

    Private Sub edIngAmountVal_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edIngAmountVal.KeyUp
        edIngAmountBar.EditValue = edIngAmountVal.EditValue
    End Sub

    Private Sub edColorAmountBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edColorAmountBar.EditValueChanged
        edColorAmountVal.EditValue = edColorAmountBar.EditValue
    End Sub

    Private Sub edColorAmountVal_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edColorAmountVal.MouseUp
        edColorAmountBar.EditValue = edColorAmountVal.EditValue
    End Sub

    Private Sub edColorAmountVal_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edColorAmountVal.KeyUp
        edColorAmountBar.EditValue = edColorAmountVal.EditValue
    End Sub

    ''' <summary>
    ''' Appends a grid row built from the part's fields in column-key order and unlocks the part
    ''' panels; the amount becomes text here and is read back with Val when the row gets focus.
    ''' </summary>
    Private Sub addIngredientToList(ByVal colpart As PMColorPart)
        If colpart IsNot Nothing Then
            PanelColorPart.Enabled = True
            PanelDeveloper.Enabled = True

            Dim line As New List(Of String)
            line.Add(colpart.series)
            line.Add(colpart.color)
            line.Add(colpart.tone)
            line.Add(colpart.amount.ToString())
            line.Add(colpart.entity)
            colorTab.AddToList(line)
            ' The grid row index is used as an index into currentColorFormula.colors, so both must
            ' keep the same order. When called from RBarNewIng_ItemClick, this runs before the new
            ' part is added to colors; the selected row and its part keep the editor values, and
            ' while a formula loads nothing is saved.
            If currentColorFormula.colors.Count > 0 Then
                saveCurrentIngredientToList()
            End If
        End If

    End Sub

    ''' <summary>
    ''' row is a grid row handle, and negative handles are skipped. The grid row and its model part
    ''' are rewritten from the editors.
    ''' </summary>
    Private Sub saveIngredientToList(ByVal row As Integer)
        If Not updating Then
            If colorTab IsNot Nothing Then
                ' The grid gets the amount as the spin edit's text while the part gets its
                ' EditValue, so both come from the same editor in different forms.
                Dim line As New List(Of String)
                line.Add(edIngSeries.Text)
                line.Add(edIngColor.Text)
                line.Add(edIngTone.Text)
                line.Add(edIngAmountVal.Text)
                line.Add(edIngAmountEntity.Text)
                If row >= 0 Then
                    colorTab.UpdateRow(row, line)

                    ' row is used unchanged as the list index, which only holds while grid rows
                    ' and colors stay in the same order.
                    SaveColorPart(currentColorFormula.colors.Item(row))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the part editors into the model part; the caller checks updating, this method does
    ''' not.
    ''' </summary>
    Private Sub SaveColorPart(ByVal part As PMColorPart)
        part.series = edIngSeries.Text
        part.color = edIngColor.Text
        part.tone = edIngTone.Text
        part.amount = edIngAmountVal.EditValue
        part.entity = edIngAmountEntity.Text
    End Sub

    Private Sub saveCurrentIngredientToList()
        If Not updating Then
            If colorTab IsNot Nothing Then
                ' The selected grid row receives the editor values; a negative row is ignored by
                ' saveIngredientToList.
                Dim act As Integer = colorTab.GetSelectedRow()
                saveIngredientToList(act)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the editors into the row losing focus before they are overwritten with the new row's
    ''' values; reversing these steps would copy the new row's values over the old row.
    ''' </summary>
    Private Sub ColorGridView_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles ColorGridView.FocusedRowChanged
        ' withupdate records whether a caller such as FillColorFormulaInForm already held the
        ' flag, so only a flag set here is cleared here; while it was already held, the save of
        ' the previous row is skipped too.
        Dim withupdate As Boolean = False
        If updating Then
            withupdate = True
        End If

        saveIngredientToList(e.PrevFocusedRowHandle)

        ' Keeps the editor handlers below from saving while the new row loads; the series and
        ' color handlers still refill their lists, so series, color and tone are set in that order
        ' and each overrides the preset chosen the step before.
        updating = True

        edIngSeries.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "series")
        edIngColor.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "color")
        edIngTone.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "tone")
        ' Val turns the stored text back into a number, e.g. "12" gives 12 and an empty cell gives
        ' 0.
        edIngAmountVal.EditValue = Val(colorTab.GetRowColumnValue(e.FocusedRowHandle, "amount"))
        edIngAmountEntity.Text = colorTab.GetRowColumnValue(e.FocusedRowHandle, "entity")

        If Not withupdate Then
            updating = False
        End If
    End Sub

    ''' <summary>
    ''' Only visibility changes here; the checked state itself is saved through
    ''' Developers_EditValueChanged.
    ''' </summary>
    Private Sub edClrDevFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edClrDevFlag.CheckedChanged
        PanelClearDeveloper.Visible = edClrDevFlag.Checked
    End Sub

    Private Sub edCreamDevFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edCreamDevFlag.CheckedChanged
        PanelCreamDeveloper.Visible = edCreamDevFlag.Checked
    End Sub

    Private Sub edProcLiquidFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edProcLiquidFlag.CheckedChanged
        PanelProcessingLiquid.Visible = edProcLiquidFlag.Checked
    End Sub

    ''' <summary>
    ''' Percent amounts are capped at 100 and every other unit at 180, on both the bar and the spin
    ''' edit so the pair keeps one range.
    ''' </summary>
    Private Sub edIngAmountEntity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edIngAmountEntity.SelectedIndexChanged
        If (edIngAmountEntity.Text = "%") Then
            edIngAmountBar.Properties.Maximum = 100
            edIngAmountVal.Properties.MaxValue = 100
        Else
            edIngAmountBar.Properties.Maximum = 180
            edIngAmountVal.Properties.MaxValue = 180
        End If
    End Sub

    ''' <summary>
    ''' updating is set before the flags are reset, otherwise their change handlers would save the
    ''' cleared values into the previous formula; it also stops edColors_SelectedIndexChanged from
    ''' loading a formula while the new entry is selected.
    ''' </summary>
    Private Sub RBarNewFormula_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarNewFormula.ItemClick
        updating = True
        SplitContainer.Panel2.Enabled = True
        PanelColor.Enabled = True
        RibbonGroupEnable(RibGrpColorParts, True)
        edProcLiquidFlag.Checked = False
        edClrDevFlag.Checked = False
        edCreamDevFlag.Checked = False

        RBarDeleteFormula.Enabled = True

        ' Neue Formula => neuer Eintrag in die Liste auflisten
        ' und neu einlooooooden
        Dim newFormula As New PMColorFormula
        ' The formula is added to receipe and edColors together, so index i in the list still
        ' names receipe.GetFormula(i).
        receipe.Add(newFormula)
        edColors.Items.Add(newFormula.ToString())
        edColors.SelectedIndex = edColors.ItemCount - 1
        currentColorFormula = newFormula
        ' Cleared before the fill, which sets and clears the flag itself.
        updating = False
        FillColorFormulaInForm()
    End Sub

    Private Sub RBarDeleteFormula_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RBarDeleteFormula.ItemClick
        ' Formula and list entry are removed together to keep their indexes matched.
        receipe.Remove(currentColorFormula)
        edColors.Items.RemoveAt(edColors.SelectedIndex)
        If edColors.Items.Count = 0 Then
            SplitContainer.Panel2.Enabled = False
            PanelColor.Enabled = False
            RibbonGroupEnable(RibGrpColorParts, False)
            ' The removed formula must not be saved while the editors are reset.
            updating = True
            edProcLiquidFlag.Checked = False
            edClrDevFlag.Checked = False
            edCreamDevFlag.Checked = False
            RBarDeleteFormula.Enabled = False

            colorTab.ClearGrid()
            SetNoColorPart()
            updating = False
        Else
            ' With formulas left, the formula at the list's now selected index becomes current and
            ' is loaded into the form.
            currentColorFormula = receipe.GetFormula(edColors.SelectedIndex)
            FillColorFormulaInForm()
        End If
    End Sub

    ''' <summary>
    ''' A user selection in the list loads that formula; the list index is used directly in receipe,
    ''' and -1 for no selection is ignored.
    ''' </summary>
    Private Sub edColors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edColors.SelectedIndexChanged
        ' Selection changed => kein update Anforderung
        If updating = False Then
            If edColors.SelectedIndex >= 0 Then
                currentColorFormula = receipe.GetFormula(edColors.SelectedIndex)
                FillColorFormulaInForm()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the formula-level editors into the formula, then rewrites the selected list entry
    ''' with the formula's ToString so a renamed formula shows its new text; the selected entry is
    ''' taken to be the current formula's.
    ''' </summary>
    Private Sub SaveColorFormulaToList(ByRef colFormula As PMColorFormula)
        If colFormula IsNot Nothing Then
            With colFormula
                ' Name
                .name = edColorName.Text
                .amount = edColorAmountVal.EditValue
                .entity = edColorAmountEntity.Text
                .remark = edColorRemark.Text
                ' Clear Developer
                With .clearDeveloper
                    .used = edClrDevFlag.Checked
                    .name = edClrDevVol.Text
                    .amount = edClrDevVal.EditValue
                    .entity = edClrDevEntity.Text
                End With
                ' Cream Developer
                With .creamDeveloper
                    .used = edCreamDevFlag.Checked
                    .name = edCreamDevVol.Text
                    .amount = edCreamDevVal.EditValue
                    .entity = edCreamDevEntity.Text
                End With
                ' Processing Liquid
                With .processingLiquid
                    ' The processing liquid has no name editor, so only used, amount and entity
                    ' are stored.
                    .used = edProcLiquidFlag.Checked
                    .amount = edProcLiquidVal.EditValue
                    .entity = edProcLiquidEntity.Text
                End With
                ' Liste
                edColors.SelectedItem.Value = .ToString()
            End With
        End If
    End Sub

    Private Sub SaveCurrentColorFormulaToList()
        SaveColorFormulaToList(currentColorFormula)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from colors in order, so row i shows colors(i), then loads the formula
    ''' fields; updating is held for the whole fill so neither addIngredientToList nor the editor
    ''' handlers write back, and it is cleared at the end even if a caller had set it before.
    ''' </summary>
    Private Sub FillColorFormulaInForm()
        If currentColorFormula IsNot Nothing Then
            updating = True
            With currentColorFormula
                colorTab.ClearGrid()
                For Each z In currentColorFormula.colors
                    addIngredientToList(z)
                Next

                edColorName.Text = .name
                edColorAmountVal.Text = .amount
                edColorAmountEntity.Text = .entity
                edColorRemark.Text = .remark
                ' Clear Developer
                With .clearDeveloper
                    ' Setting the flags also shows or hides the matching panels through their
                    ' CheckedChanged handlers.
                    edClrDevFlag.Checked = .used
                    edClrDevVol.Text = .name
                    edClrDevVal.EditValue = .amount
                    edClrDevEntity.Text = .entity
                End With
                ' Cream Developer
                With .creamDeveloper
                    edCreamDevFlag.Checked = .used
                    edCreamDevVol.Text = .name
                    edCreamDevVal.EditValue = .amount
                    edCreamDevEntity.Text = .entity
                End With
                ' Processing Liquid
                With .processingLiquid
                    edProcLiquidFlag.Checked = .used
                    edProcLiquidVal.EditValue = .amount
                    edProcLiquidEntity.Text = .entity
                End With

                ' An empty formula clears and locks the part editors; otherwise they are unlocked
                ' for the rows just added.
                If .colors.Count = 0 Then
                    SetNoColorPart()
                Else
                    PanelColorPart.Enabled = True
                    PanelDeveloper.Enabled = True
                End If

            End With
            updating = False
        End If
    End Sub

    ''' <summary>
    ''' Formula-level fields are saved on every change once loading has finished.
    ''' </summary>
    Private Sub edColorName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edColorName.EditValueChanged
        If Not updating Then SaveCurrentColorFormulaToList()
    End Sub

    Private Sub edColorAmountVal_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edColorAmountVal.EditValueChanged
        If Not updating Then SaveCurrentColorFormulaToList()
    End Sub

    Private Sub edColorAmountEntity_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edColorAmountEntity.EditValueChanged
        If Not updating Then SaveCurrentColorFormulaToList()
    End Sub

    ''' <summary>
    ''' Sets Enabled on the item behind each link in the group; that state belongs to the item, so
    ''' it applies wherever the item is linked.
    ''' </summary>
    Private Sub RibbonGroupEnable(ByVal rp As DevExpress.XtraBars.Ribbon.RibbonPageGroup, ByVal enable As Boolean)
        Dim rpCol As DevExpress.XtraBars.Ribbon.RibbonPageGroupItemLinkCollection = rp.ItemLinks
        For i As Int32 = 0 To rpCol.Count - 1
            rpCol.Item(i).Item.Enabled = enable
        Next
    End Sub

    ''' <summary>
    ''' One handler for every developer and processing-liquid editor, the flags included; any change
    ''' stores the whole formula-level state again.
    ''' </summary>
    Private Sub Developers_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        edProcLiquidVal.EditValueChanged, edCreamDevVal.EditValueChanged, edClrDevVal.EditValueChanged, _
        edProcLiquidFlag.EditValueChanged, edCreamDevFlag.EditValueChanged, edClrDevFlag.EditValueChanged, _
        edProcLiquidEntity.EditValueChanged, edCreamDevEntity.EditValueChanged, edClrDevEntity.EditValueChanged, _
        edClrDevVol.EditValueChanged, edCreamDevVol.EditValueChanged
        If Not updating Then SaveCurrentColorFormulaToList()
    End Sub
End Class
