' Stand-in for DevExpress's bars and ribbon (DevExpress.XtraBars): the ribbon is a tool strip that shows each item of its page's groups as a button.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraBars
    ''' <summary>A ribbon command, shown as a button: a click raises ItemClick, and Enabled greys it out.</summary>
    Public Class BarItem
        Inherits ToolStripButton
        Public Property Id As Integer
        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Public WriteOnly Property Caption As String
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public WriteOnly Property Glyph As Image
            Set(ByVal value As Image)
                Image = value
            End Set
        End Property

        ''' <summary>A big image, shown above the caption.</summary>
        Public WriteOnly Property LargeGlyph As Image
            Set(ByVal value As Image)
                Image = value
                TextImageRelation = TextImageRelation.ImageAboveText
                ImageScaling = ToolStripItemImageScaling.None
            End Set
        End Property

        Private Sub Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>An item that holds other items (its links); the ribbon shows only the links of its groups.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem

        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
    End Class

    ''' <summary>An item's place in a ribbon group; BeginGroup puts a separator before it.</summary>
    Public Class BarItemLink
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean

        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem

        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

    ''' <summary>
    ''' The ribbon: a tool strip of its size that shows, once initialised, the item links of the selected
    ''' page's visible groups, with a separator between groups. Items holds every item of the form.
    ''' </summary>
    Public Class RibbonControl
        Inherits ToolStrip
        Implements ISupportInitialize
        Public Shadows ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property Pages As New List(Of RibbonPage)
        Public Property SelectedPage As RibbonPage
        Public Property StatusBar As RibbonStatusBar
        Public Property ApplicationIcon As Image
        Public Property MaxItemId As Integer

        Public Sub New()
            MyBase.New()
            AutoSize = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each group As RibbonPageGroup In SelectedPage.Groups
                If Not group.Visible Then Continue For
                For Each link As BarItemLink In group.ItemLinks
                    If link.BeginGroup OrElse (link Is group.ItemLinks(0) AndAlso MyBase.Items.Count > 0) Then
                        MyBase.Items.Add(New ToolStripSeparator())
                    End If
                    MyBase.Items.Add(link.Item)
                Next
            Next
        End Sub
    End Class

    Public Class RibbonPage
        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Groups As New List(Of RibbonPageGroup)
    End Class

    Public Class RibbonPageGroup
        Public Property Name As String
        Public Property Text As String
        Public Property ShowCaptionButton As Boolean
        Public Property Visible As Boolean = True
        Public ReadOnly Property ItemLinks As New RibbonPageGroupItemLinkCollection
    End Class

    Public Class RibbonPageGroupItemLinkCollection
        Inherits Collection(Of BarItemLink)

        Public Overloads Function Add(ByVal item As BarItem, Optional ByVal beginGroup As Boolean = False) As BarItemLink
            Dim link As New BarItemLink(item, beginGroup)
            Add(link)
            Return link
        End Function
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public Property Ribbon As RibbonControl
    End Class
End Namespace
