''' <summary>
''' Fades the about form in: loading enables FadeTimer, each tick raises Opacity by inttrans
''' hundredths, and Button1 closes the form.
''' </summary>
Public Class abouttordatix
    Dim inttrans As Integer = 0

    Public Sub New()
        InitializeComponent()
        inttrans = 2
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FadeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeTimer.Tick
        If Me.Opacity < 100 Then
            ' With inttrans set to 2 after InitializeComponent, each tick adds 0.02 to Opacity.
            Me.Opacity += inttrans / 100
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub abouttordatix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FadeTimer.Enabled = True
    End Sub
End Class
