Imports System.Reflection
Imports EvroLor
Imports VelleVel
Imports Xunit

''' <summary>
''' The colour dialogs, clicked through as a user clicks them. A modal dialog is driven from a timer
''' of the message loop that its ShowDialog runs.
''' </summary>
Public Class DialogTests
    Private ReadOnly plugin As IPluginInterface = New Plugin
    Private failure As Exception

    Public Sub New()
        plugin.InitPlugin()
    End Sub

    ''' <summary>Runs user on the dialog of type T once it shows; a failure is kept and closes the dialog.</summary>
    Private Sub WhenShown(Of T As Form)(ByVal user As Action(Of T))
        Dim timer As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                If dlg Is Nothing Then Return
                timer.Dispose()
                Try
                    user(dlg)
                Catch ex As Exception
                    failure = If(failure, ex)
                    dlg.Close()
                End Try
            End Sub
        timer.Start()
    End Sub

    ''' <summary>The colour formula as the host asks for it, while user works the dialog.</summary>
    Private Function Formula(ByVal user As Action(Of DlgPMColor)) As CFormula
        WhenShown(user)
        Formula = plugin.DialogColorFormula()
        Assert.Null(failure)
    End Function

    Private Shared Sub Pick(ByVal box As ComboBox, ByVal entry As String)
        box.SelectedIndex = box.Items.IndexOf(entry)
    End Sub

    ''' <summary>The mouse moves to (x, y) and clicks; the dialog's handlers read MouseMove and Click.</summary>
    Private Shared Sub UserClick(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        For Each raise In {"OnMouseMove", "OnClick"}
            GetType(Control).GetMethod(raise, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(MouseButtons.Left, 0, x, y, 0)})
        Next
    End Sub

    <Fact>
    Public Sub ColourFormulaReturnsItsPartsAndDeveloper()
        Dim result = Formula(
            Sub(d)
                d.RBarNewIng.PerformClick()
                Pick(d.edIngSeries, "Glanzfarbe")
                Pick(d.edIngColor, "Rot")
                Pick(d.edIngTone, "7/3 Mittelblond Rot")
                d.edIngAmountBar.Value = 30
                d.RBarNewIng.PerformClick()
                Pick(d.edIngColor, "Kupfer")
                Pick(d.edIngTone, "8/2 Hellblond Kupfer")
                d.edIngAmountVal.Value = 15
                Pick(d.edIngAmountEntity, "ml")
                ' Back to the first row: the second row's editors go into the second part only.
                d.ColorGridView.FocusedRowHandle = 0
                d.edClrDevFlag.Checked = True
                Pick(d.edClrDevVol, "20 Vol")
                d.edClrDevBar.Value = 60
                d.RBarOK.PerformClick()
            End Sub)

        Assert.Equal({"Glanzfarbe|7/3 Mittelblond Rot|30|g", "Cremefarbe|8/2 Hellblond Kupfer|15|ml"},
                     result.Colors.Select(Function(c) String.Join("|", c.series, c.tone, c.amount, c.entity)))
        Assert.Equal("Clear Dev:20 Vol [60 ml]", result.Developer)
        Assert.Null(Formula(Sub(d) d.RBarCancel.PerformClick()))
    End Sub

    <Fact>
    Public Sub DeletedIngredientLeavesTheFormula()
        Dim result = Formula(
            Sub(d)
                d.RBarNewIng.PerformClick()
                d.RBarNewIng.PerformClick()
                Pick(d.edIngSeries, "Akzentfarbe")
                d.RBarDelIng.PerformClick()
                d.RBarOK.PerformClick()
            End Sub)

        Assert.Equal("Cremefarbe", result.Colors.Single().series)
    End Sub

    <Fact>
    Public Sub ChartPickGoesToTheFormulaDialog()
        Dim part = Formula(
            Sub(d)
                d.RBarNewIng.PerformClick()
                WhenShown(Of DlgColorBarSelector)(
                    Sub(s)
                        s.XtraTabControl1.SelectedTabPage = s.TABPMShines
                        ' 100 pixels left of the charts' centre (282, 278): the second series' colour 6.
                        UserClick(s.PmShinesPalette, 182, 278)
                        UserClick(s.edToneMenu, 5, 2 * s.edToneMenu.ItemHeight + 5)
                        s.cmdOK.PerformClick()
                    End Sub)
                d.cmdColorBars.PerformClick()
                Assert.Equal({"Glanzfarbe", "Violett", "9/6 Lichtblond Violett"}, {d.edIngSeries.Text, d.edIngColor.Text, d.edIngTone.Text})
                d.RBarOK.PerformClick()
            End Sub).Colors.Single()

        Assert.Equal({"Glanzfarbe", "9/6 Lichtblond Violett"}, {part.series, part.tone})
    End Sub

    <Fact>
    Public Sub ChartOkWithoutAPickCancels()
        Using s As New DlgColorBarSelector
            s.Show()
            s.cmdOK.PerformClick()
            Assert.Equal(DialogResult.Cancel, s.DialogResult)
        End Using
        ' A new colour whose tone was not picked from the popup has no tone, not the last colour's.
        Using s As New DlgColorBarSelector
            s.Show()
            s.XtraTabControl1.SelectedTabPage = s.TABPMShines
            UserClick(s.PmShinesPalette, 182, 278)
            UserClick(s.edToneMenu, 5, 5)
            UserClick(s.PmShinesPalette, 282, 178)
            s.cmdOK.PerformClick()
            Assert.Equal(DialogResult.Cancel, s.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub RecipeEditorKeepsEachFormulasIngredients()
        Using d As New DlgPMColorFormula
            ' Abbruch itself closes the editor; closing it otherwise would also answer Cancel.
            WhenShown(Of DlgPMColorFormula)(
                Sub(e)
                    e.RBarCancel.PerformClick()
                    Assert.Equal(DialogResult.Cancel, e.DialogResult)
                End Sub)
            Assert.Equal(DialogResult.Cancel, d.ShowDialog())
            Assert.Null(failure)
        End Using
        Using d As New DlgPMColorFormula
            WhenShown(Of DlgPMColorFormula)(AddressOf EditRecipe)
            Dim result = d.ShowDialog()
            Assert.Null(failure)
            Assert.Equal(DialogResult.OK, result)
            Assert.Empty(d.TheReceipe.formulas)
        End Using
    End Sub

    ''' <summary>Two formulas with their ingredients, one deleted, then the last one, then Übernehmen.</summary>
    Private Shared Sub EditRecipe(ByVal d As DlgPMColorFormula)
        Dim shown = Function() Enumerable.Range(0, d.ColorGridView.RowCount).Select(Function(r) CStr(d.ColorGridView.GetRowCellValue(r, "series")))
        d.RBarNewFormula.PerformClick()
        d.RBarNewIng.PerformClick()
        Pick(d.edIngSeries, "Glanzfarbe")
        d.RBarNewFormula.PerformClick()
        d.RBarNewIng.PerformClick()
        d.RBarNewIng.PerformClick()
        Pick(d.edIngSeries, "Akzentfarbe")
        d.ColorGridView.FocusedRowHandle = 0

        d.edColors.SelectedIndex = 0
        Assert.Equal({"Glanzfarbe"}, shown())
        d.RBarDeleteFormula.PerformClick()
        Assert.Equal({"Cremefarbe", "Akzentfarbe"}, shown())
        Assert.Equal({"Cremefarbe", "Akzentfarbe"}, d.TheReceipe.formulas.Single().colors.Select(Function(c) c.series))

        ' Deleting the last formula clears and disables the editors and leaves the editor open.
        d.edClrDevFlag.Checked = True
        d.RBarDeleteFormula.PerformClick()
        Assert.Equal({"", "False", "True"}, {d.edIngSeries.Text, d.PanelColorPart.Enabled.ToString(), d.Visible.ToString()})
        d.RBarOK.PerformClick()
    End Sub
End Class
