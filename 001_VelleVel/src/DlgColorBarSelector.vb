' Runs a dialog where the user picks a series, color and tone, either by clicking one of three
' palette images (one per tab) or through three combo boxes. Mouse moves over a palette store the
' pointer position and its radius and angle around the chart center in fields. A click turns those
' into a segment number (on the two round palettes) or a 3-by-3 grid cell, looks the color up
' through pmProducts and writes the result into the combos and the backing fields. Changing the
' series combo reloads the colors, and changing the color reloads the tones into the tone combo
' and the tone popup. OK returns OK only when series, color and tone are all set.
Imports DevExpress.XtraEditors.Controls

Public Class DlgColorBarSelector
#Region "private region"

    ''' <summary>
    ''' Drawing mode chosen from the selected tab; Palette_MouseMove and Palette_Click branch on it.
    ''' </summary>
    Public Enum colorPalette
        theColor = 1
        PMShines = 2
        FlashBack = 7
    End Enum

    ''' <summary>
    ''' Names loaded from pmProducts: series at Load, colors when the series combo changes, tones
    ''' when the color combo changes. Palette_Click reads series by position (indices 0, 1, 3 and
    ''' 6).
    ''' </summary>
    Private series As List(Of String)
    Private colors As List(Of String)
    Private tones As List(Of String)

    ''' <summary>
    ''' Last pointer position, in the coordinates of the palette control under the mouse; the click
    ''' handler and the tone popup placement read it.
    ''' </summary>
    Private mpos As New Point
    Private _theSeries As String
    Private _theColor As String
    Private _theTone As String
    ''' <summary>
    ''' Segment picked by the last click; a negative value tells Palette_Click to skip the product
    ''' lookup.
    ''' </summary>
    Private seg As Integer
    ''' <summary>
    ''' Distance from the chart center to the pointer, rounded to an Integer, refreshed on every
    ''' mouse move and read by the next click.
    ''' </summary>
    Private radius As Integer
    ''' <summary>
    ''' Angle in radians (-π to π) of the vector from the pointer to the chart center.
    ''' </summary>
    Private alpha As Double
    Private _palette As colorPalette
    ''' <summary>
    ''' hoverPanel is the Flash Back panel shown under the mouse, and marked is the last clicked panel.
    ''' </summary>
    Private hoverPanel As DevExpress.XtraEditors.PanelControl
    Private marked As DevExpress.XtraEditors.PanelControl

#End Region

#Region "public region"
    Public ReadOnly Property theSeries() As String
        Get
            Return _theSeries
        End Get
    End Property
    Public ReadOnly Property theColor() As String
        Get
            Return _theColor
        End Get
    End Property

    Public ReadOnly Property theTone() As String
        Get
            Return _theTone
        End Get
    End Property


#End Region

#Region "Properties"
    Private Property palette() As colorPalette
        Set(ByVal value As colorPalette)
            _palette = value
        End Set
        Get
            Return _palette
        End Get
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' The dialog reports OK only when all three selections hold a value, and otherwise closes with
    ''' Cancel. So a click on the first two series ends as Cancel until a tone is chosen from the
    ''' popup.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If theColor <> "" AndAlso theSeries <> "" AndAlso theTone <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Palette_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles theColorPalette.MouseMove, PmShinesPalette.MouseMove, FlashBackPalette.MouseMove
        Dim center As Point = New Point(theColorPalette.Height / 2, theColorPalette.Width / 2)
        mpos.X = e.X
        mpos.Y = e.Y

        ' The center comes from theColorPalette's size for all three palettes. A point straight
        ' left of center gives 0°, straight above gives +90°, and straight right gives 180°.
        radius = Math.Sqrt((center.X - e.X) ^ 2 + (center.Y - e.Y) ^ 2)
        alpha = Math.Atan2((center.Y - e.Y), (center.X - e.X))

        ' Diagnostic readout, filled only while helpmepanel is shown.
        If helpmepanel.Visible Then
            _X.Text = e.X
            _Y.Text = e.Y
            Dim _ywinkel As Double = (360 * alpha) / (2 * Math.PI)
            _phi.Text = Math.Round(_ywinkel, 2).ToString
            _R.Text = radius.ToString
        End If
        If palette = colorPalette.FlashBack Then
            ' Grid cells are 149 by 125 pixels starting at (85, 146). For example, pointer (250,
            ' 300) gives X = floor(165/149) = 1 and Y = floor(154/125) = 1, so idx = 5 and panel
            ' "p5". A pointer left of 85 gives X = -1, outside the grid.
            Dim X As Integer = Math.Floor((mpos.X - 85) / 149)
            Dim Y As Integer = Math.Floor((mpos.Y - 146) / 125)
            If (Y >= 0 AndAlso Y <= 2) AndAlso X >= 0 AndAlso X <= 2 Then
                Dim idx As Integer = Y * 3 + X + 1
                Dim s As String = String.Format("p{0}", idx)
                Dim found As System.Windows.Forms.Control() = Me.Controls.Find(s, True)
                ' Acts only when exactly one control has that name. On entering a new cell the
                ' previous hover panel is hidden unless it is the marked one, which has a HotFlat
                ' border and so stays visible.
                If found.Length = 1 Then
                    If (Not hoverPanel Is Nothing AndAlso Not found(0).Name = hoverPanel.Name) OrElse hoverPanel Is Nothing Then
                        If Not hoverPanel Is Nothing Then
                            If hoverPanel.BorderStyle = BorderStyles.NoBorder Then
                                hoverPanel.Visible = False
                            End If
                        End If
                        found(0).Visible = True
                        hoverPanel = found(0)
                    End If
                End If
            Else
                ' Outside the 3-by-3 grid the hover panel is hidden, again unless it is the marked
                ' panel.
                If Not hoverPanel Is Nothing Then
                    If hoverPanel.BorderStyle = BorderStyles.NoBorder Then
                        hoverPanel.Visible = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering the grid tab clears the marked panel's border and hides both panels so no old
    ''' selection shows; marked and hoverPanel keep their references.
    ''' </summary>
    Private Sub XtraTabControl1_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged
        Dim tabname As String = e.Page.Name
        Select Case tabname
            Case "TABColor"
                palette = colorPalette.theColor
            Case "TABPMShines"
                palette = colorPalette.PMShines
            Case "TABFlashBack"
                palette = colorPalette.FlashBack
                If Not marked Is Nothing Then
                    marked.BorderStyle = BorderStyles.NoBorder
                    marked.Visible = False
                End If
                If Not hoverPanel Is Nothing Then
                    hoverPanel.Visible = False
                End If
        End Select
    End Sub

    Private Sub Palette_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles theColorPalette.Click, PmShinesPalette.Click, FlashBackPalette.Click
        Try
            ' Converts the stored angle to degrees (-180 to 180) for the segment tables. Cases are
            ' tried in order, so a radius of exactly 200 falls in the 75 To 200 branch. A radius
            ' that matches no case leaves seg and _theSeries as they were.
            Dim yphi As Double = (360 * alpha) / (2 * Math.PI)
            Select Case palette
                Case colorPalette.theColor
                    Select Case radius
                        ' Inside radius 75, seg ends as the neutral number from GetNeutrals (16 to
                        ' 18).
                        Case 0 To 74
                            seg = GetColorSegments(yphi, radius)
                            seg = GetNeutrals(yphi, radius)
                            _theSeries = series(0)
                        Case 75 To 200
                            seg = GetColorSegments(yphi, radius)
                            _theSeries = series(0)
                        ' The outer ring uses the plain 30° sectors and series(3).
                        Case 200 To 250
                            seg = GetSegmentOf12(yphi)
                            _theSeries = series(3)
                    End Select
                Case colorPalette.PMShines
                    Select Case radius
                        ' A radius of 211 to 229 matches neither case.
                        Case 0 To 210
                            seg = GetPMShinesSegments(yphi, radius)
                            _theSeries = series(1)
                        Case 230 To 278
                            seg = GetPMShinesSegments(yphi, radius)
                            _theSeries = series(3)
                    End Select
                Case colorPalette.FlashBack
                    ' The column picks the color (X + 1) in series(6) and the row picks the tone
                    ' index, both taken from the stored mouse position. The result goes straight
                    ' to the combos and the fields.
                    Dim X As Integer = Math.Floor((mpos.X - 85) / 149)
                    Dim Y As Integer = Math.Floor((mpos.Y - 146) / 125)

                    Dim _prod As CPMSeries = pmProducts.findProductSeries(series(6))
                    If Not _prod Is Nothing Then
                        edSeries.Text = _prod.name
                        Dim _color As CPMColor = _prod.GetColor(X + 1)
                        If Not _color Is Nothing Then
                            edColor.Text = _color.name
                            edTone.Text = _color.tones(Y)
                            _theSeries = _prod.name
                            _theColor = _color.name
                            _theTone = _color.tones(Y)
                            ' The clicked cell's panel, which is the current hover panel, becomes
                            ' marked with a HotFlat border; Palette_MouseMove does not hide it.
                            ' The previously marked panel loses its border and is hidden.
                            If Not marked Is Nothing Then
                                If hoverPanel Is Nothing OrElse _
                                (Not hoverPanel Is Nothing AndAlso Not marked.Name = hoverPanel.Name) Then
                                    marked.BorderStyle = BorderStyles.NoBorder
                                    marked.Visible = False
                                    marked = hoverPanel
                                    marked.BorderStyle = BorderStyles.HotFlat
                                End If
                            End If
                            If marked Is Nothing Then
                                marked = hoverPanel
                                marked.BorderStyle = BorderStyles.HotFlat
                            End If
                        Else
                            edColor.Text = ""
                            edTone.Text = ""
                        End If
                    End If
                    ' -1 skips the segment lookup below, since this path has already set all three
                    ' values.
                    seg = -1
            End Select
            edToneMenu.Visible = False
            ' The segment number is passed to GetColor of the chosen series. A missing color
            ' clears _theColor, and a missing series leaves it unchanged.
            If seg >= 0 Then
                Dim _prod As CPMSeries = pmProducts.findProductSeries(_theSeries)
                Dim _color As CPMColor = Nothing
                If Not _prod Is Nothing Then
                    _color = _prod.GetColor(seg)
                    If Not _color Is Nothing Then
                        _theColor = _color.name
                    Else
                        _theColor = ""
                    End If
                End If
                edSeries.Text = theSeries
                edColor.Text = theColor

                ' The first two series let the user pick the tone from the popup. Every other
                ' series takes the color's first tone. Until a tone is picked there is none.
                If _theSeries = series(0) Or _theSeries = series(1) Then
                    _theTone = ""
                    ' The popup shows only tones already loaded into edToneMenu by
                    ' edColor_SelectedIndexChanged; if it holds none, nothing opens and the tone
                    ' stays empty.
                    getColorToneFromPopup()
                Else
                    If Not _color Is Nothing Then
                        _theTone = _color.tones(0)
                        edTone.Text = theTone
                    Else
                        edTone.Text = ""
                    End If
                End If
            End If
        Catch ex As Exception
            edSeries.Text = ""
            edColor.Text = ""
            edTone.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Hit test of mpos against a fixed rectangle, bounds inclusive.
    ''' </summary>
    Private Function mouseIsOnPMShines() As Boolean
        If mpos.X >= 0 And mpos.X <= 132 And mpos.Y >= 0 And mpos.Y <= 40 Then
            mouseIsOnPMShines = True
        Else
            mouseIsOnPMShines = False
        End If
    End Function
    ''' <summary>
    ''' Same inclusive rectangle test for another area.
    ''' </summary>
    Private Function mouseIsOnTheColor() As Boolean
        If mpos.X >= 428 And mpos.X <= 555 And mpos.Y >= 520 And mpos.Y <= 560 Then
            mouseIsOnTheColor = True
        Else
            mouseIsOnTheColor = False
        End If
    End Function

    ''' <summary>
    ''' Splits the circle into twelve 30° sectors, with sector 0 centred on ±180° and the numbers
    ''' rising from -180° towards +180°. For example, -100 gives 3 and 50 gives 8. A value on a
    ''' boundary takes the first listed case, so -165 gives 0 and -135 gives 1.
    ''' </summary>
    Private Function GetSegmentOf12(ByVal _phi As Double) As Integer
        Dim retval As Integer = 0
        Select Case _phi
            Case 165 To 180, -180 To -165
                retval = 0
            Case -165 To -135
                retval = 1
            Case -135 To -105
                retval = 2
            Case -105 To -75
                retval = 3
            Case -75 To -45
                retval = 4
            Case -45 To -15
                retval = 5
            Case -15 To 15
                retval = 6
            Case 15 To 45
                retval = 7
            Case 45 To 75
                retval = 8
            Case 75 To 105
                retval = 9
            Case 105 To 135
                retval = 10
            Case 135 To 165
                retval = 11
        End Select
        Return retval
    End Function

    ''' <summary>
    ''' Returns 19, 20 or 21 inside three 20° windows and 0 elsewhere, which callers read as no
    ''' special color.
    ''' </summary>
    Private Function GetSpecialColor(ByVal _phi As Double) As Integer
        Dim retval As Integer = 0
        Select Case _phi
            Case 5 To 25
                retval = 21
            Case -40 To -20
                retval = 20
            Case -85 To -65
                retval = 19
        End Select
        Return retval
    End Function

    ''' <summary>
    ''' In the band from 164 to 184, read from the radius field rather than _rad, the special
    ''' windows are tried first. Otherwise -75° to 25° splits into eight narrower segments (4 to 11)
    ''' and the rest into 30° sectors. Between 25° and 45° the result is -1, so no color is set. For
    ''' example, -60 gives 5 and 30 gives -1.
    ''' </summary>
    Private Function GetColorSegments(ByVal _phi As Double, ByVal _rad As Integer) As Integer
        Dim retval As Integer = 0
        If (radius < 185) And (radius > 163) Then
            retval = GetSpecialColor(_phi)
        End If
        If retval = 0 Then
            Select Case _phi
                Case 165 To 180, -180 To -165
                    retval = 0
                Case -165 To -135
                    retval = 1
                Case -135 To -105
                    retval = 2
                Case -105 To -75
                    retval = 3
                Case -75 To -64
                    retval = 4
                Case -64 To -50
                    retval = 5
                Case -50 To -38
                    retval = 6
                Case -38 To -28
                    retval = 7
                Case -28 To -15
                    retval = 8
                Case -15 To -3
                    retval = 9
                Case -3 To 9
                    retval = 10
                Case 9 To 25
                    retval = 11
                Case 45 To 75
                    retval = 12
                Case 75 To 105
                    retval = 13
                Case 105 To 135
                    retval = 14
                Case 135 To 165
                    retval = 15
                Case Else
                    retval = -1
            End Select
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Inside radius 68 (the radius field) there are three segments: 12 for -42° to 68°, 13 up to
    ''' 133°, and 14 elsewhere. Outside it, floor((phi + 180) / 30) counts 30° steps from -180°,
    ''' with 0 mapped to 11. For example, -170 gives 11, -100 gives floor(80/30) = 2, and exactly
    ''' 180 gives 12.
    ''' </summary>
    Private Function GetPMShinesSegments(ByVal _phi As Double, ByVal _rad As Integer) As Integer
        Dim retval As Integer = 0
        If radius < 68 Then
            Select Case _phi
                Case -42 To 68
                    retval = 12
                Case 68 To 133
                    retval = 13
                Case Else
                    retval = 14
            End Select
        Else
            If retval = 0 Then
                retval = Math.Floor((_phi + 180) / 30)
                If retval = 0 Then retval = 11
            End If
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Returns 17 near the center. Beyond a sector's threshold it returns 16 on sectors 5 to 10 and
    ''' 18 on the others. The thresholds are 22 for sectors 1, 2, 7 and 8; 35 for 0, 3, 6 and 9; and
    ''' 50 for 4, 5, 10 and 11. For example, -100° (sector 3) at radius 40 gives 18.
    ''' </summary>
    Private Function GetNeutrals(ByVal phi As Double, ByVal rad As Integer) As Integer
        Dim lagNr As Integer
        Dim NT As Integer = 0
        lagNr = GetSegmentOf12(phi)
        Select Case lagNr
            Case 5, 10
                If rad > 50 Then
                    NT = 16
                Else
                    NT = 17
                End If
            Case 6, 9
                If rad > 35 Then
                    NT = 16
                Else
                    NT = 17
                End If
            Case 7, 8
                If rad > 22 Then
                    NT = 16
                Else
                    NT = 17
                End If
            Case 1, 2
                If rad > 22 Then
                    NT = 18
                Else
                    NT = 17
                End If
            Case 0, 3
                If rad > 35 Then
                    NT = 18
                Else
                    NT = 17
                End If
            Case Else
                If rad > 50 Then
                    NT = 18
                Else
                    NT = 17
                End If
        End Select
        Return NT
    End Function

    ''' <summary>
    ''' Refills the color combo for the chosen series, skipping duplicates, and selects the first
    ''' color. Any error, including a null list from pmProducts, is swallowed and leaves the combo
    ''' empty.
    ''' </summary>
    Private Sub edSeries_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edSeries.SelectedValueChanged
        Try
            Dim comboItems As DevExpress.XtraEditors.Controls.ComboBoxItemCollection = edColor.Properties.Items
            comboItems.Clear()
            colors = pmProducts.getProductColor(edSeries.Text)
            If colors.Count > 0 Then
                For Each _item As String In colors
                    If edColor.Properties.Items.IndexOf(_item) < 0 Then
                        comboItems.Add(_item)
                    End If
                Next
                edColor.Text = colors(0)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the tones for the current series and color into both the tone combo and the popup
    ''' list, then shows the first tone; a null list leaves both empty.
    ''' </summary>
    Private Sub edColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edColor.SelectedIndexChanged
        Try
            Dim comboItems As DevExpress.XtraEditors.Controls.ComboBoxItemCollection = edTone.Properties.Items
            comboItems.Clear()
            edToneMenu.Items.Clear()
            tones = pmProducts.getProductTone(edSeries.Text, edColor.Text)
            If tones IsNot Nothing Then
                For Each _item As String In tones
                    comboItems.Add(_item)
                    edToneMenu.Items.Add(_item)
                Next

                edTone.Text = tones(0)

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Palette_Click reads this series list by index, so its order matters. The dialog starts on
    ''' the round color palette.
    ''' </summary>
    Private Sub DlgColorBarSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim comboItems As DevExpress.XtraEditors.Controls.ComboBoxItemCollection = edSeries.Properties.Items
            comboItems.Clear()
            series = pmProducts.getProductSeries
            If series.Count > 0 Then
                For Each _item As String In series
                    comboItems.Add(_item)
                Next
            End If

            palette = colorPalette.theColor

        Catch ex As Exception
        End Try
    End Sub
    Private Sub getColorToneFromPopup()
        If edToneMenu.ItemCount > 0 Then
            Dim s As System.Drawing.Size = edToneMenu.Size
            ' The popup is one row taller than its items; for example, 4 tones at 16 px make it 80
            ' px high.
            s.Height = (edToneMenu.ItemCount + 1) * edToneMenu.ItemHeight
            edToneMenu.Size = s

            Dim p As Drawing.Point = mpos
            ' When there is room, the popup is centred horizontally on the click point; it does not
            ' run past the chart's right edge.
            If p.X > edToneMenu.Width / 2 Then
                p.X = p.X - edToneMenu.Width / 2
            End If
            ' For example, with width 120 a click at X 300 gives 240; on a 320-wide chart that
            ' would end at 360, so it moves to 200.
            If p.X + edToneMenu.Width > theColorPalette.Width Then
                p.X = theColorPalette.Width - edToneMenu.Width
            End If
            edToneMenu.Location = p
            edToneMenu.Visible = True
        End If
    End Sub

    Private Sub edToneMenu_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edToneMenu.MouseMove
        ' Highlights the row under the pointer, so a click takes that row.
        Dim row As Integer = Math.Floor(e.Y / edToneMenu.ItemHeight)
        edToneMenu.SelectedIndex = row
    End Sub

    Private Sub edToneMenu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edToneMenu.Leave
        edToneMenu.Visible = False
    End Sub

    ''' <summary>
    ''' The highlighted row becomes the tone, and the popup closes.
    ''' </summary>
    Private Sub edToneMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edToneMenu.Click
        _theTone = edToneMenu.Text
        edTone.Text = theTone
        edToneMenu.Visible = False
    End Sub

#End Region

End Class
