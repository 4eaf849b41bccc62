' Stand-in for DevExpress's tab control (DevExpress.XtraTab): a WinForms tab control that reports the page it shows.
Imports System.ComponentModel

Namespace DevExpress.XtraTab
    Public Class XtraTabPage
        Inherits TabPage
    End Class

    ''' <summary>
    ''' Carries only the new page; DevExpress's TabPageChangedEventArgs also gives the previous one
    ''' as PrevPage.
    ''' </summary>
    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As XtraTabPage

        Public Sub New(ByVal page As XtraTabPage)
            Me.Page = page
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Event SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs)

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return CType(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Private Sub PageShown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectedIndexChanged
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(SelectedTabPage))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
