''' <summary>
''' Relays progress and status text from plug-in code to the host's progress bar through the
''' delegate types declared here and one shared CGlobalProgress. The host's delegates reach Create,
''' which swaps in a fresh shared instance. Plug-in code then goes through Progress, and each method
''' invokes its stored delegate only when one is set, so every call made before Create does nothing.
''' </summary>
Public Delegate Sub InitProgress(ByVal maximum As Integer)
Public Delegate Sub HideProgress()
Public Delegate Sub SetProgress(ByVal value As Integer)
Public Delegate Sub IncProgress()
Public Delegate Sub Comment(ByVal text As String)

''' <summary>
''' Passes progress on to the program's progress bar, through the delegates the program handed to
''' the plug-in. Before Create, the calls do nothing.
''' </summary>
Public Class CGlobalProgress
    Private Shared _progress As New CGlobalProgress
    Private _init As InitProgress
    Private _hide As HideProgress
    Private _set As SetProgress
    Private _comment As Comment

    Public Shared Sub Create(ByVal ip As InitProgress, ByVal hp As HideProgress, ByVal spr As SetProgress, ByVal ipr As IncProgress, ByVal c As Comment)
        ' A reference taken from Progress before this call keeps the empty instance.
        _progress = New CGlobalProgress With {._init = ip, ._hide = hp, ._set = spr, ._comment = c}
    End Sub

    Public Shared ReadOnly Property Progress() As CGlobalProgress
        Get
            Return _progress
        End Get
    End Property

    Public Sub InitProgressBar(ByVal maximum As Integer)
        _init?.Invoke(maximum)
    End Sub

    Public Sub SetProgress(ByVal value As Integer)
        _set?.Invoke(value)
    End Sub

    Public Sub SetComment(ByVal text As String)
        _comment?.Invoke(text)
    End Sub

    Public Sub HideProgressBar()
        _hide?.Invoke()
    End Sub
End Class
