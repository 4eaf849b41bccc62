' Stand-in for DevExpress's editors (DevExpress.XtraEditors): each control is the WinForms control it resembles.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls
    ''' <summary>
    ''' Each editor here is the WinForms control it resembles, and its Properties object writes
    ''' settings straight into that control; settings the stub only stores, such as a picture's size
    ''' mode, a split panel's minimum size or a tooltip, change nothing on screen, unlike in
    ''' DevExpress, where each of them takes effect.
    ''' </summary>
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        HotFlat
    End Enum

    Public Enum PictureSizeMode
        Clip
        Zoom
    End Enum

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Class EditorButton
        ''' <summary>
        ''' The kind is ignored and the entries of Buttons are never drawn, unlike DevExpress, where
        ''' each editor button adds a button of its kind to the editor.
        ''' </summary>
        Public Sub New(Optional ByVal kind As ButtonPredefines = ButtonPredefines.Combo)
        End Sub
    End Class

    ''' <summary>Raised before an editor takes a new value; the handler may change NewValue or cancel.</summary>
    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Property NewValue As Object

        Public Sub New(ByVal newValue As Object)
            Me.NewValue = newValue
        End Sub
    End Class

    ''' <summary>The drop-down list of a ComboBoxEdit; changing it leaves the edit value alone.</summary>
    Public Class ComboBoxItemCollection
        Private ReadOnly owner As ComboBoxEdit

        Friend Sub New(ByVal owner As ComboBoxEdit)
            Me.owner = owner
        End Sub

        Public Function Add(ByVal item As Object) As Integer
            Return owner.Items.Add(item)
        End Function

        Public Sub AddRange(ByVal items As Object())
            owner.Items.AddRange(items)
        End Sub

        Public Function IndexOf(ByVal item As Object) As Integer
            Return owner.Items.IndexOf(item)
        End Function

        Public Sub Clear()
            owner.ClearItems()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>An editor's settings (its Properties).</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize
        Public ReadOnly Property Buttons As New List(Of EditorButton)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Public ReadOnly Property Items As ComboBoxItemCollection

        Friend Sub New(ByVal owner As ComboBoxEdit)
            Items = New ComboBoxItemCollection(owner)
        End Sub
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItem
        Private ReadOnly owner As SpinEdit

        Friend Sub New(ByVal owner As SpinEdit)
            Me.owner = owner
        End Sub

        Public WriteOnly Property MaxValue As Decimal
            Set(ByVal value As Decimal)
                owner.Maximum = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Private ReadOnly owner As TrackBarControl
        ''' <summary>
        ''' Only stored: no value tooltip appears while the thumb is dragged, unlike DevExpress,
        ''' which shows one when this is True.
        ''' </summary>
        Public Property ShowValueToolTip As Boolean

        Friend Sub New(ByVal owner As TrackBarControl)
            Me.owner = owner
        End Sub

        Public WriteOnly Property Minimum As Integer
            Set(ByVal value As Integer)
                owner.Minimum = value
            End Set
        End Property

        Public WriteOnly Property Maximum As Integer
            Set(ByVal value As Integer)
                owner.Maximum = value
            End Set
        End Property

        Public WriteOnly Property SmallChange As Integer
            Set(ByVal value As Integer)
                owner.SmallChange = value
            End Set
        End Property

        Public WriteOnly Property LargeChange As Integer
            Set(ByVal value As Integer)
                owner.LargeChange = value
            End Set
        End Property

        Public WriteOnly Property TickFrequency As Integer
            Set(ByVal value As Integer)
                owner.TickFrequency = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private ReadOnly owner As CheckEdit

        Friend Sub New(ByVal owner As CheckEdit)
            Me.owner = owner
        End Sub

        Public WriteOnly Property Caption As String
            Set(ByVal value As String)
                owner.Text = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private ReadOnly owner As TextEdit

        Friend Sub New(ByVal owner As TextEdit)
            Me.owner = owner
        End Sub

        Public WriteOnly Property MaxLength As Integer
            Set(ByVal value As Integer)
                owner.MaxLength = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        ''' <summary>
        ''' Both are only stored: the PictureBox keeps its default mode, so the image sits unscaled
        ''' at the top left and is clipped, whereas DevExpress's Zoom scales it to fit and
        ''' BorderStyle draws the frame.
        ''' </summary>
        Public Property BorderStyle As BorderStyles
        Public Property SizeMode As PictureSizeMode
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
    End Class

    ''' <summary>A panel whose DevExpress border style shows (any style but NoBorder) or hides its border.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private _borderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As BorderStyles)
                _borderStyle = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A label as wide as its text.</summary>
    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class XtraScrollableControl
        Inherits Panel

        Public Sub New()
            AutoScroll = True
        End Sub
    End Class

    ''' <summary>One side of a SplitContainerControl.</summary>
    Public Class SplitGroupPanel
        Inherits PanelControl
        ''' <summary>
        ''' Only stored, never passed to the split container, so the splitter can be dragged past
        ''' it, unlike DevExpress, which stops the panel at this size.
        ''' </summary>
        Public Property MinSize As Integer
        Public Property ShowCaption As Boolean
        Public Property CaptionLocation As Locations
    End Class

    ''' <summary>Two panels side by side (Horizontal) or one above the other.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize
        Public Shadows ReadOnly Property Panel1 As New SplitGroupPanel With {.Dock = DockStyle.Fill}
        Public Shadows ReadOnly Property Panel2 As New SplitGroupPanel With {.Dock = DockStyle.Fill}
        Public Property ShowCaption As Boolean
        Public Property CaptionLocation As Locations

        Public Sub New()
            MyBase.Panel1.Controls.Add(Panel1)
            MyBase.Panel2.Controls.Add(Panel2)
            ' The designer places the panels' controls before it sizes this control, so the panels lay
            ' them out only from EndInit on, at their final size.
            Panel1.SuspendLayout()
            Panel2.SuspendLayout()
        End Sub

        Public Shadows Sub BeginInit() Implements ISupportInitialize.BeginInit
            MyBase.BeginInit()
        End Sub

        Public Shadows Sub EndInit() Implements ISupportInitialize.EndInit
            MyBase.EndInit()
            Panel1.ResumeLayout(False)
            Panel2.ResumeLayout(False)
        End Sub

        Public WriteOnly Property Horizontal As Boolean
            Set(ByVal value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public WriteOnly Property SplitterPosition As Integer
            Set(ByVal value As Integer)
                SplitterDistance = value
            End Set
        End Property
    End Class

    ''' <summary>Shows its EditValue, an image.</summary>
    Public Class PictureEdit
        Inherits PictureBox
        Public ReadOnly Property Properties As New RepositoryItemPictureEdit

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(ByVal value As Object)
                Image = TryCast(value, Image)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A text box with a drop-down list. Its EditValue is its text; EditValueChanged follows each
    ''' change of the text, SelectedIndexChanged and SelectedValueChanged each change of the text's
    ''' place in the list. Clearing the list keeps the text.
    ''' </summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Private shown As String = ""
        Private index As Integer = -1
        Private quiet As Boolean
        Public ReadOnly Property Properties As RepositoryItemComboBox
        Public Property MenuManager As Object
        Public Event EditValueChanged As EventHandler
        Public Shadows Event SelectedIndexChanged As EventHandler
        Public Shadows Event SelectedValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItemComboBox(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        ''' <summary>Mono's combo box does not report each text set in code, so this does.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                TextEdited()
            End Set
        End Property

        Friend Sub ClearItems()
            KeepText(AddressOf Items.Clear)
        End Sub

        ''' <summary>Changes the list or its selection, keeping the text and raising no event.</summary>
        Private Sub KeepText(ByVal change As Action)
            Dim keep As String = Text
            quiet = True
            change()
            Text = keep
            quiet = False
        End Sub

        Private Sub TextEdited() Handles Me.TextChanged, MyBase.SelectedIndexChanged
            If quiet OrElse Text = shown Then Return
            shown = Text
            Dim i As Integer = Items.IndexOf(Text)
            ' A text from outside the list leaves no list entry selected, so picking any entry changes it.
            If i < 0 AndAlso SelectedIndex >= 0 Then KeepText(Sub() SelectedIndex = -1)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            If i <> index Then
                index = i
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
            End If
        End Sub
    End Class

    ''' <summary>A number box; EditValue is its value, kept within its bounds, and Text shows it.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown
        Public ReadOnly Property Properties As RepositoryItemSpinEdit
        Public Property MenuManager As Object
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItemSpinEdit(Me)
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
            ' Typing and clicks land on the inner text box and buttons; the editor reports them as its own.
            For Each part As Control In Controls
                AddHandler part.KeyUp, Sub(sender, e) OnKeyUp(e)
                AddHandler part.MouseUp, Sub(sender, e) OnMouseUp(e)
            Next
        End Sub

        ''' <summary>Reading it takes in what the user has typed so far.</summary>
        Public Property EditValue As Object
            Get
                Dim typed As Decimal
                Return If(Decimal.TryParse(Text, typed), typed, Value)
            End Get
            Set(ByVal v As Object)
                Value = Math.Min(Maximum, Math.Max(Minimum, CDec(v)))
            End Set
        End Property

        Private Sub ValueEdited(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ValueChanged
            ' The box shows a value set in code only after ValueChanged; handlers here read it as Text.
            If Text <> Value.ToString("F" & DecimalPlaces) Then UpdateEditText()
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>
    ''' A track bar; EditValue is its value, kept within its bounds. Each change is first offered to
    ''' EditValueChanging, whose handler may change the new value or cancel it.
    ''' </summary>
    Public Class TrackBarControl
        Inherits TrackBar
        Private lastValue As Integer
        Public ReadOnly Property Properties As RepositoryItemTrackBar
        ''' <summary>
        ''' Only stored: hovering shows no tooltip, unlike DevExpress, which shows this text.
        ''' </summary>
        Public Property ToolTip As String
        Public Event EditValueChanging(ByVal sender As Object, ByVal e As ChangingEventArgs)
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItemTrackBar(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                Value = Math.Min(Maximum, Math.Max(Minimum, CInt(v)))
            End Set
        End Property

        Private Sub Moved(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ValueChanged
            If Value = lastValue Then Return
            Dim args As New ChangingEventArgs(Value)
            RaiseEvent EditValueChanging(Me, args)
            If args.Cancel Then
                Value = lastValue
            ElseIf CInt(args.NewValue) <> Value Then
                EditValue = args.NewValue
            Else
                lastValue = Value
                RaiseEvent EditValueChanged(Me, e)
            End If
        End Sub
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
        Public Property MenuManager As Object
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub

        Private Sub Ticked(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CheckedChanged
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Property Properties As RepositoryItemTextEdit
        Public Property MenuManager As Object

        Public Sub New()
            Properties = New RepositoryItemTextEdit(Me)
        End Sub
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Only stored: hovering shows no tooltip, unlike DevExpress, which shows this super
        ''' tooltip.
        ''' </summary>
        Public Property SuperTip As SuperToolTip

        Public ReadOnly Property ItemCount As Integer
            Get
                Return MyBase.Items.Count
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A list entry; the list shows its Value, and shows the new one when Value changes.</summary>
    Public Class ImageListBoxItem
        Private _value As Object
        Friend Owner As ImageListBoxControl

        Public Sub New(ByVal value As Object)
            _value = value
        End Sub

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal v As Object)
                _value = v
                If Owner IsNot Nothing Then Owner.ShowAgain(Me)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return If(_value Is Nothing, "", _value.ToString())
        End Function
    End Class

    Public Class ImageListBoxItemCollection
        Private ReadOnly owner As ImageListBoxControl

        Friend Sub New(ByVal owner As ImageListBoxControl)
            Me.owner = owner
        End Sub

        Public Function Add(ByVal value As Object) As Integer
            Return owner.Entries.Add(New ImageListBoxItem(value) With {.Owner = owner})
        End Function

        ''' <summary>When the selected entry goes, the entry now at its place (or the last) is selected.</summary>
        Public Sub RemoveAt(ByVal index As Integer)
            Dim selected As Integer = owner.SelectedIndex
            owner.Entries.RemoveAt(index)
            If index = selected AndAlso Count > 0 Then owner.SelectedIndex = Math.Min(index, Count - 1)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return owner.Entries.Count
            End Get
        End Property
    End Class

    Public Class ImageListBoxControl
        Inherits ListBoxControl
        Public Shadows ReadOnly Property Items As ImageListBoxItemCollection

        Public Sub New()
            Items = New ImageListBoxItemCollection(Me)
        End Sub

        Friend ReadOnly Property Entries As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        Friend Sub ShowAgain(ByVal item As ImageListBoxItem)
            RefreshItem(Entries.IndexOf(item))
            Invalidate()
        End Sub
    End Class
End Namespace
