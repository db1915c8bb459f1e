' Reports connectivity by opening a read stream to a fixed public web address: True if it opens,
' False on any exception.
Imports System.Net
Imports System.IO
Public Class connstatus
    Public Shared Function CheckForInternetConnection() As Boolean
        Try
            Using client = New WebClient()
            Using stream = client.OpenRead("http://www.google.com")
                Return True
            End Using
            End Using
        Catch
            Return False
        End Try
    End Function

End Class
