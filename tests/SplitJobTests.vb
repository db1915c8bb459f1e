''' <summary>
''' Drives Form1's splitting through its own controls, then checks the pieces on disk and each
''' file's row in ListView1. RunSplit starts a run, which disables GroupBox1 and refuses to close
''' the window. It then pumps messages until GroupBox1 is enabled again, so the run ends while the
''' test thread keeps the form responsive. Each test works in its own random folder under the temp
''' path, which Dispose deletes with everything in it.
''' </summary>
<Collection("Forms")>
Public Class SplitJobTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh folder name.
    ''' </summary>
    Private ReadOnly _Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(_Folder) Then Directory.Delete(_Folder, True)
    End Sub

    ' Fills the form as a user would, clicks Start and pumps messages until the run has ended.
    Private Function RunSplit(ByVal files As String(), ByVal outputFolder As String, Optional ByVal deleteAfterSplit As Boolean = False) As ListView
        Dim frm As New Form1
        frm.Show()
        frm.ListBox1.Items.AddRange(files)
        frm.txtOutputFolder.Text = outputFolder
        ' "1" yields pieces of 1048576 bytes, as the expected lengths below show, so the size is
        ' read in MiB.
        frm.txtChunkSize.Text = "1"
        frm.DeleteFileAfterSplit = deleteAfterSplit
        frm.cmdStart.PerformClick()
        Assert.False(frm.GroupBox1.Enabled)
        ' Closing the window while files are split is refused.
        frm.Close()
        Assert.False(frm.IsDisposed)
        ' Two minutes are allowed; after that the assertion below fails the test instead of
        ' hanging it.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(120)
        Do Until frm.GroupBox1.Enabled OrElse DateTime.Now > deadline
            ' The test runs on the thread that owns the form, so DoEvents keeps the form's
            ' messages flowing while it waits.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(frm.GroupBox1.Enabled, "the run did not end")
        Return frm.ListView1
    End Function

    Private Function MakeSource(ByVal name As String, ByVal size As Integer) As Byte()
        Dim data(size - 1) As Byte
        For i As Integer = 0 To size - 1
            ' Bytes cycle through 0 to 250, so pieces that are shifted, reordered or wrongly
            ' joined no longer match the source.
            data(i) = CByte(i Mod 251)
        Next
        Directory.CreateDirectory(_Folder)
        File.WriteAllBytes(Path.Combine(_Folder, name), data)
        Return data
    End Function

    <Fact>
    Public Sub SplitsTwentyFiveFilesIntoPiecesNamedAfterTheirOwnFile()
        ' 2621440 is 2.5 MiB, giving two full pieces and a third of 524288 + 123 bytes; clip at
        ' 1.5 MiB + 45 gives two pieces.
        Dim data As Byte() = MakeSource("song.mp3", 2621440 + 123)
        Dim clip As Byte() = MakeSource("clip.wav", 1572864 + 45)
        Dim files As New List(Of String) From {Path.Combine(_Folder, "song.mp3"), Path.Combine(_Folder, "clip.wav")}
        For i As Integer = 1 To 23
            MakeSource("small" & i & ".mp3", 100)
            files.Add(Path.Combine(_Folder, "small" & i & ".mp3"))
        Next
        Dim output As String = Path.Combine(_Folder, "out")

        Dim rows As ListView = RunSplit(files.ToArray(), output)

        Dim first As Byte() = File.ReadAllBytes(Path.Combine(output, "song-001.mp3"))
        Dim second As Byte() = File.ReadAllBytes(Path.Combine(output, "song-002.mp3"))
        Dim third As Byte() = File.ReadAllBytes(Path.Combine(output, "song-003.mp3"))
        Assert.Equal(1048576, first.Length)
        Assert.Equal(1048576, second.Length)
        Assert.Equal(data, first.Concat(second).Concat(third).ToArray())
        Assert.False(File.Exists(Path.Combine(output, "song-004.mp3")))
        Assert.Equal(clip, File.ReadAllBytes(Path.Combine(output, "clip-001.wav")).Concat(File.ReadAllBytes(Path.Combine(output, "clip-002.wav"))).ToArray())
        ' Pieces take the name without its extension plus a three-digit number, and sources under
        ' 1 MiB give no pieces.
        Assert.Empty(Directory.GetFiles(output, "small*"))
        Assert.Empty(Directory.GetFiles(output, "clip.wav-*"))
        Assert.Empty(Directory.GetFiles(output, "song.mp3-*"))

        Assert.Equal(25, rows.Items.Count)
        For Each row As ListViewItem In rows.Items
            If row.Text.EndsWith("song.mp3") OrElse row.Text.EndsWith("clip.wav") Then
                Assert.Equal("OK", row.SubItems(2).Text)
            Else
                Assert.Equal("ERRORFilesize lesser than chunksize", row.SubItems(2).Text)
            End If
        Next
    End Sub

    <Fact>
    Public Sub WritesThePiecesBesideTheSourceWithoutAnOutputFolder()
        MakeSource("song.mp3", 1048576 + 10)

        RunSplit({Path.Combine(_Folder, "song.mp3")}, "")

        Assert.Equal(1048576, New FileInfo(Path.Combine(_Folder, "song-001.mp3")).Length)
        Assert.Equal(10, New FileInfo(Path.Combine(_Folder, "song-002.mp3")).Length)
    End Sub

    <Fact>
    Public Sub SplitsASourceOf2GiBAndMore()
        Directory.CreateDirectory(_Folder)
        Using big As New FileStream(Path.Combine(_Folder, "big.mp3"), FileMode.Create)
            ' SetLength creates 2 GiB + 10 bytes without writing them: 2147483648 / 1048576 = 2048
            ' full pieces and a 10-byte 2049th, so piece numbers pass three digits and offsets
            ' pass Int32.
            big.SetLength(2147483648L + 10)
        End Using

        Dim rows As ListView = RunSplit({Path.Combine(_Folder, "big.mp3")}, "")

        Assert.Equal("OK", rows.Items(0).SubItems(2).Text)
        Assert.Equal(1048576, New FileInfo(Path.Combine(_Folder, "big-2048.mp3")).Length)
        Assert.Equal(10, New FileInfo(Path.Combine(_Folder, "big-2049.mp3")).Length)
    End Sub

    <Fact>
    Public Sub DeletesOnlyTheSourcesThatWereSplit()
        MakeSource("song.mp3", 1048576 + 10)
        MakeSource("small.mp3", 100)

        ' Only song.mp3, which was split, is deleted; small.mp3 failed as too small and stays.
        RunSplit({Path.Combine(_Folder, "song.mp3"), Path.Combine(_Folder, "small.mp3")}, "", True)

        Assert.False(File.Exists(Path.Combine(_Folder, "song.mp3")))
        Assert.True(File.Exists(Path.Combine(_Folder, "song-002.mp3")))
        Assert.True(File.Exists(Path.Combine(_Folder, "small.mp3")))
    End Sub

    <Fact>
    Public Sub RefusesAChunkSizeThatIsNoNumberOrOf2048MBAndLeavesTheFormFree()
        For Each size As String In {"abc", "2048"}
            Dim frm As New Form1
            frm.Show()
            frm.ListBox1.Items.Add(Path.Combine(_Folder, "song.mp3"))
            frm.txtChunkSize.Text = size
            ' Closes the message box that the click shows.
            Dim shown As Boolean = False
            ' PerformClick blocks while the modal box is open. This Forms timer still ticks inside
            ' the box's message loop, closes any modal form and records that one was shown.
            Dim closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                            shown = True
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            frm.cmdStart.PerformClick()
            closer.Stop()

            Assert.True(shown)
            Assert.True(frm.GroupBox1.Enabled)
            ' After a refused start the form must not be left marked as processing, so Exit can
            ' close it.
            Assert.False(frm.Processing)
            frm.cmdExit.PerformClick()
            Assert.True(frm.IsDisposed)
        Next
    End Sub
End Class
