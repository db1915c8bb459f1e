' In one collection with SplitJobTests, so no two tests show forms at the same time under Mono.
<Collection("Forms")>
Public Class WindowTests
    <Fact>
    Public Sub StartsWithBothTabsAndTheListColumnsAndExitCloses()
        Dim frm As New Form1
        frm.Show()
        Assert.Equal({"Mp3-Splitter", "About"}, frm.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
        Assert.Equal({"File", "Status", "Result"}, frm.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray())

        frm.cmdExit.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutTheAuthorShowsItsPictureAndCloses()
        ' As helpbut_Click opens it.
        Dim aboutfrm As New abouttordatix
        aboutfrm.Show()
        Assert.NotNull(aboutfrm.PictureBox1.Image)

        aboutfrm.Button1.PerformClick()
        Assert.True(aboutfrm.IsDisposed)
    End Sub
End Class
