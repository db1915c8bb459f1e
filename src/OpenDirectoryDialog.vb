Public Class OpenDirectoryDialog
    Private _DialogTitle As String = ""
    Private _DirectoryName As String = ""

    Public Property DialogTitle() As String
        Get
            Return _DialogTitle
        End Get
        Set(ByVal Value As String)
            _DialogTitle = Value
        End Set
    End Property

    Public ReadOnly Property DirectoryName() As String
        Get
            Return _DirectoryName
        End Get
    End Property

    ''' <summary>
    ''' Shows the framework's folder chooser with DialogTitle as its description. On OK the chosen
    ''' folder's path is kept in DirectoryName.
    ''' </summary>
    Public Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
        Using fbd As New FolderBrowserDialog
            fbd.Description = _DialogTitle
            ShowDialog = fbd.ShowDialog(owner)
            If ShowDialog = DialogResult.OK Then _DirectoryName = fbd.SelectedPath
        End Using
    End Function
End Class
