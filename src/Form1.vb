' Splits each of up to 25 chosen files into numbered pieces of a size given in megabytes, one file
' per BackgroundWorker, and shows each file as a row in ListView1. A start click turns the size
' text into bytes, clears the rows and the shared progress totals, and hands each path to the
' first idle of 25 workers. Each DoWork logs its worker number in RunningBGListBox2 and calls
' uppdateraInterface, which lists a row tagged with that number and calls uppdateraInterfaceextra
' to write the pieces. Progress reports reach the matching ProgressChanged handler on the UI
' thread, which finds the row by tag, adds to that worker's total and marks the row OK at 100.
' RunWorkerCompleted removes the worker number, and Timer1 re-enables the controls once no number
' is left; worker threads change controls directly with CheckForIllegalCrossThreadCalls turned
' off.
Imports System.Text
Imports System.IO
Imports System.ComponentModel
Partial Friend Class Form1
    Dim NEWLINE As String = vbCrLf
    Dim WithEvents _FileSplitMerge As New SplitMerge
    ''' <summary>
    ''' Running percent totals, one per worker: _Progress belongs to BackgroundWorker1 and
    ''' _ProgressN to BackgroundWorkerN. Being Shared, they belong to the class rather than to one
    ''' form instance. Each ProgressChanged handler adds to its own total and shows it, while
    ''' cmdStart_Click and each RunWorkerCompleted handler set them back to 0 so the next file on
    ''' that worker starts from zero.
    ''' </summary>
    Private Shared _Progress As Double
    Private Shared _Progress2 As Double
    Private Shared _Progress3 As Double
    Private Shared _Progress4 As Double
    Private Shared _Progress5 As Double
    Private Shared _Progress6 As Double
    Private Shared _Progress7 As Double
    Private Shared _Progress8 As Double
    Private Shared _Progress9 As Double
    Private Shared _Progress10 As Double
    Private Shared _Progress11 As Double
    Private Shared _Progress12 As Double
    Private Shared _Progress13 As Double
    Private Shared _Progress14 As Double
    Private Shared _Progress15 As Double
    Private Shared _Progress16 As Double
    Private Shared _Progress17 As Double
    Private Shared _Progress18 As Double
    Private Shared _Progress19 As Double
    Private Shared _Progress20 As Double
    Private Shared _Progress21 As Double
    Private Shared _Progress22 As Double
    Private Shared _Progress23 As Double
    Private Shared _Progress24 As Double
    Private Shared _Progress25 As Double
    ''' <summary>
    ''' True from the start click until Timer1 finds no running worker or cancel is clicked;
    ''' Form1_Closing refuses to close the form while it is True.
    ''' </summary>
    Public Processing As Boolean
    Private backgroundThread As System.Threading.Thread
    ''' <summary>
    ''' Piece size in bytes for the current run. cmdStart_Click writes it on the UI thread before
    ''' any worker starts, and every DoWork handler then reads it, so all files of one run share one
    ''' size.
    ''' </summary>
    Public ChunkSizeBytes As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Event FileSplitCompleted(ByVal ErrorMessage As String)
    Public Event FileMergeCompleted(ByVal ErrorMessage As String)
    Public Event UpdateProgress(ByVal Progress As Double)
    ''' <summary>
    ''' Holds a path. The loop in cmdStart_Click writes this field directly, without the property
    ''' setter, so after a run it holds the last listed path.
    ''' </summary>
    Private _FileName As String
    ' Each worker thread holds its own extension, so files split at the same time keep theirs.
    <ThreadStatic()> Private Shared _fileext As String
    Private _ChunkSize As Integer
    ''' <summary>
    ''' Written by uppdateraInterfaceextra: cleared at its start and on success, set to the
    ''' exception text on failure. One field serves the whole form, so after several files it holds
    ''' whatever the latest write left.
    ''' </summary>
    Private _Error As String
    Private _OutPutPath As String
    Private _DeleteFileAfterSplit As Boolean
    Private _DeleteFilesAfterMerge As Boolean

    Public Property DeleteFilesAfterMerge() As Boolean
        Get
            Return _DeleteFilesAfterMerge
        End Get
        Set(ByVal Value As Boolean)
            _DeleteFilesAfterMerge = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, uppdateraInterfaceextra deletes the source after its last piece is written and
    ''' the source stream is closed.
    ''' </summary>
    Public Property DeleteFileAfterSplit() As Boolean
        Get
            Return _DeleteFileAfterSplit
        End Get
        Set(ByVal Value As Boolean)
            _DeleteFileAfterSplit = Value
        End Set
    End Property

    Public Property OutputPath() As String
        Get
            Return _OutPutPath
        End Get
        Set(ByVal Value As String)
            ' One trailing backslash is dropped, e.g. "C:\out\" becomes "C:\out", so a later path
            ' & "\" & name gets a single separator. Empty text is kept as it is, and Nothing makes
            ' Value.Length throw.
            If Value.Length > 0 AndAlso Value.Substring(Value.Length - 1, 1) = "\" Then Value = Value.Substring(0, Value.Length - 1)
            _OutPutPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns _Error as uppdateraInterfaceextra last left it: empty after a success, the full
    ''' exception text after a failure.
    ''' </summary>
    Public ReadOnly Property getError() As String
        Get
            Return _Error
        End Get
    End Property

    ''' <summary>
    ''' Resets the text read through getError; a split also clears it when it starts.
    ''' </summary>
    Public Sub ClearErrors()
        _Error = ""
    End Sub

    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal Value As String)
            ' Empty text is ignored and the previous name stays. Any other text must have at least
            ' four characters, because Substring(Value.Length - 4, 4) throws on shorter text.
            If Value = "" Then Exit Property
            ' A first piece name is turned back into its base, e.g. "movie.avi.001" becomes
            ' "movie.avi"; any other text is stored unchanged.
            If Value.Substring(Value.Length - 4, 4) = ".001" Then
                _FileName = Value.Substring(0, Value.Length - 4)
            Else
                _FileName = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The split does not read this property; uppdateraInterfaceextra gets its size from
    ''' ChunkSizeBytes through the DoWork handlers.
    ''' </summary>
    Public Property ChunkSize() As Integer
        Get
            Return _ChunkSize
        End Get
        Set(ByVal Value As Integer)
            _ChunkSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Wraps the thread-static field, so a read returns the value that the calling thread last set.
    ''' FileBaseName and the split both run on the same worker thread, which keeps each file's
    ''' extension with its own pieces. Read from the UI thread, it shows only the UI thread's own
    ''' copy.
    ''' </summary>
    Public Property fileext() As String
        Get
            Return _fileext
        End Get
        Set(ByVal Value As String)
            _fileext = Value
        End Set
    End Property

    ''' <summary>
    ''' Size in bytes from FileInfo.Length, which throws FileNotFoundException for a missing file.
    ''' </summary>
    Public Function FileSize(ByVal FileName As String) As Long
        Dim f As New FileInfo(FileName)
        Return f.Length
    End Function

    ''' <summary>
    ''' Returns the name without its folder and, as a side effect, stores the extension with its dot
    ''' in fileext. For example, "C:\music\song.mp3" gives "song.mp3" and sets fileext to ".mp3"; a
    ''' name with no dot leaves the extension empty.
    ''' </summary>
    Private Function FileBaseName(ByVal FileName As String) As String
        'Use only the basename (Removes path)
        Dim f As New FileInfo(FileName)
        fileext = f.Extension
        Return f.Name
    End Function

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' Rejects 26 or more files, because there are 25 workers and each file needs one of its
        ' own; an empty list simply returns.
        If ListBox1.Items.Count >= 26 Then
            MsgBox("max 25 files", MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf ListBox1.Items.Count = 0 Then
            Exit Sub
        End If
        ' Megabytes are turned into bytes, e.g. "10" gives 10485760 and "1.5" gives 1572864. Text
        ' that is not a number throws in CDbl. A value of 2048 or more passes Int32.MaxValue, so
        ' CInt throws OverflowException. Either is shown and the run does not start, so no state
        ' has changed yet.
        Try
            ChunkSizeBytes = CInt(CDbl(txtChunkSize.Text) * 1024 * 1024)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
        ' Rows from a previous run are removed, so each worker number tags at most one row; the
        ' ProgressChanged handlers stop at the first row with their tag.
        ListView1.Items.Clear()
        ' All 25 totals start at 0, so the first report from each worker shows just its step, e.g.
        ' 33 for a file in three full pieces.
        _Progress = 0
        _Progress2 = 0
        _Progress3 = 0
        _Progress4 = 0
        _Progress5 = 0
        _Progress6 = 0
        _Progress7 = 0
        _Progress8 = 0
        _Progress9 = 0
        _Progress10 = 0
        _Progress11 = 0
        _Progress12 = 0
        _Progress13 = 0
        _Progress14 = 0
        _Progress15 = 0
        _Progress16 = 0
        _Progress17 = 0
        _Progress18 = 0
        _Progress19 = 0
        _Progress20 = 0
        _Progress21 = 0
        _Progress22 = 0
        _Progress23 = 0
        _Progress24 = 0
        _Progress25 = 0

        ' While Processing is True, Form1_Closing refuses to close the form. cmdCancel becomes
        ' usable, and GroupBox1 stays locked until Timer1_Tick or cmdCancel_Click enables it
        ' again.
        Processing = True
        cmdCancel.Enabled = True
        GroupBox1.Enabled = False
        ' The loop variable is the _FileName field itself, so the FileName setter and its .001
        ' trimming are skipped. Each path goes unchanged to a worker as its argument.
        For Each _FileName In ListBox1.Items
            ' startbgworkers returns at once and the split runs on the worker, so this loop ends
            ' before any file is done.
            startbgworkers(_FileName)
        Next

    End Sub
    ''' <summary>
    ''' Hands one path to the first idle worker, testing 1 through 25 in order. IsBusy turns True as
    ''' soon as RunWorkerAsync returns, so the next call in the same loop moves on to the next
    ''' worker. With at most 25 files and every worker idle, each file gets a worker of its own.
    ''' </summary>
    Private Sub startbgworkers(ByVal _FileName As String)
        Try
            ' Timer1 is started for each file, and a further Start leaves a running timer running.
            ' Its tick later re-enables the controls when RunningBGListBox2 holds no worker
            ' number.
            Timer1.Start()
            If BackgroundWorker1.IsBusy <> True Then
                ' The path becomes e.Argument in BackgroundWorker1_DoWork. The worker number
                ' chosen here becomes the row tag, and it picks the ProgressChanged handler that
                ' updates that row.
                BackgroundWorker1.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker2.IsBusy <> True Then
                BackgroundWorker2.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker3.IsBusy <> True Then
                BackgroundWorker3.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker4.IsBusy <> True Then
                BackgroundWorker4.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker5.IsBusy <> True Then
                BackgroundWorker5.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker6.IsBusy <> True Then
                BackgroundWorker6.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker7.IsBusy <> True Then
                BackgroundWorker7.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker8.IsBusy <> True Then
                BackgroundWorker8.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker9.IsBusy <> True Then
                BackgroundWorker9.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker10.IsBusy <> True Then
                BackgroundWorker10.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker11.IsBusy <> True Then
                BackgroundWorker11.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker12.IsBusy <> True Then
                BackgroundWorker12.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker13.IsBusy <> True Then
                BackgroundWorker13.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker14.IsBusy <> True Then
                BackgroundWorker14.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker15.IsBusy <> True Then
                BackgroundWorker15.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker16.IsBusy <> True Then
                BackgroundWorker16.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker17.IsBusy <> True Then
                BackgroundWorker17.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker18.IsBusy <> True Then
                BackgroundWorker18.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker19.IsBusy <> True Then
                BackgroundWorker19.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker20.IsBusy <> True Then
                BackgroundWorker20.RunWorkerAsync(_FileName)

            ElseIf BackgroundWorker21.IsBusy <> True Then
                BackgroundWorker21.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker22.IsBusy <> True Then
                BackgroundWorker22.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker23.IsBusy <> True Then
                BackgroundWorker23.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker24.IsBusy <> True Then
                BackgroundWorker24.RunWorkerAsync(_FileName)
            ElseIf BackgroundWorker25.IsBusy <> True Then
                ' If every worker is busy, no branch matches and this path is not started, with no
                ' message.
                BackgroundWorker25.RunWorkerAsync(_FileName)
            End If
        Catch ex As Exception
            ' An exception from RunWorkerAsync is shown here and the method returns normally, so
            ' the loop in cmdStart_Click goes on with the next path.
            MsgBox("StartBackgroundworkers" + ex.Message())
        End Try
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Any exception in this handler, including one from Abort, is swallowed, and the form
        ' stays as it was at that point.
        Try
            If backgroundThread IsNot Nothing AndAlso backgroundThread.IsAlive Then
                backgroundThread.Abort()
            End If
            ' Only the flag and the group box change here. BackgroundWorkers that are running
            ' carry on to their end, and Timer1 keeps polling until RunningBGListBox2 is empty.
            Processing = False
            GroupBox1.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdBrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseFile.Click
        ' Both lists are cleared before the dialog opens, so cancelling it leaves no files
        ' selected and no rows.
        ListView1.Items.Clear()
        ListBox1.Items.Clear()

        Dim dlg As OpenFileDialog = New OpenFileDialog
        ' Several files can be picked at once. FilterIndex 1 preselects the MP3 filter, and the
        ' second filter shows every file.
        dlg.Multiselect = True
        dlg.FilterIndex = 1
        dlg.Filter = "MP3 Files(*.mp3)|*.mp3|" & _
        "All Files(*.*)|*.*"
        Dim i As Integer
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim selectedFiles As String() = dlg.FileNames
            For i = 0 To selectedFiles.Length - 1
                ListBox1.Items.Add(selectedFiles(i))
            Next
            ' This count comes from ListBox1, the same list that cmdStart_Click checks against its
            ' 25-file limit.
            Label3.Text = "Files selected: " & ListBox1.Items.Count
        End If
        dlg = Nothing
    End Sub

    Private Sub cmdBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseFolder.Click
        ' On OK, the chosen folder goes into txtOutputFolder, which each DoWork handler reads as
        ' the output path. If the box is empty, uppdateraInterfaceextra writes the pieces next to
        ' the source.
        Dim ofd As New OpenDirectoryDialog
        With ofd
            .DialogTitle = "Select the output folder "
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtOutputFolder.Text = .DirectoryName
            End If
        End With
    End Sub
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' Only a close while Processing is True is refused; otherwise the form closes
            ' normally, e.g. through cmdExit.
            If Processing = True Then
                ' The close is refused first, because ShowDialog throws on this shown form and the
                ' Catch skips every line after it.
                e.Cancel = True
                ShowDialog()

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs on a worker thread for one file. It lists the file's row tagged with the worker number
    ''' vilkentag, splits the file through uppdateraInterfaceextra, and writes the result into the
    ''' row when it is anything but "ok". On success, the row is left to the matching
    ''' ProgressChanged handler, which fills the Result column with OK.
    ''' </summary>
    Friend Sub uppdateraInterface(ByVal vilkentag As Integer, ByVal e As System.ComponentModel.DoWorkEventArgs, ByVal chunk As Integer, ByVal outputpath As String)
        ' Each worker keeps its own row, so a file's result never lands on another file's row.
        Dim entryListItem As ListViewItem
        Dim statusSubItem As ListViewItem.ListViewSubItem
        ' Lets this worker thread change ListView1 without the cross-thread
        ' InvalidOperationException that debug runs raise. The property is Shared on Control, so
        ' it applies to every control in the process, not only this form.
        CheckForIllegalCrossThreadCalls = False
        ' The row text is the full path that was passed to RunWorkerAsync. The row gets its status
        ' cell and that cell's tag before it is listed, and one worker at a time lists its row, so
        ' no handler meets a row without them.
        SyncLock ListView1
            entryListItem = New ListViewItem(e.Argument.ToString) 'EN RAD INFÖR FILNAMNET
            statusSubItem = entryListItem.SubItems.Add("Processing") 'sätter in processing
            ' The tag is the worker number, not the row index. Handlers compare Tag.ToString with
            ' their own number, e.g. "3" = 3, which VB compares as numbers.
            statusSubItem.Tag = vilkentag
            ListView1.Items.Add(entryListItem)
        End SyncLock
        Dim retur_värde As String
        ' Blocks this worker thread until the whole file is split. Reports raised in the meantime
        ' reach the UI thread and update the row listed above.
        retur_värde = uppdateraInterfaceextra(vilkentag, e.Argument.ToString, chunk, outputpath)
        ' Only the exact result "ok" counts as success. Anything else is written into the third
        ' column, Result, on a red background.
        If retur_värde = "ok" Then

        Else
            Dim failsubitem As ListViewItem.ListViewSubItem
            failsubitem = entryListItem.SubItems.Add(retur_värde)
            ' Red marks the failed cell, e.g. "ERRORFilesize lesser than chunksize" when the file
            ' is not larger than one piece.
            failsubitem.BackColor = Color.Red
        End If
    End Sub

    Protected Sub spara()

        If "e.ProgressPercentage" >= 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 2 Then
                    _Lvw.SubItems.Add("ookk")
                    _Lvw.SubItems(1).Text = 100
                    Exit Sub
                End If
            Next
        Else

            _Progress2 = _Progress2 + "e.ProgressPercentage"
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 2 Then
                    _Lvw.SubItems(1).Text = _Progress2
                    Exit Sub
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Turns bytes into text with Encoding.Default, the system ANSI code page on .NET Framework.
    ''' Length 0 stands for the whole array, so a nonzero Index needs an explicit Length, or the
    ''' range runs past the end and GetString throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Function ByteToString(ByVal Expression As Byte(), _
    Optional ByVal Index As Integer = 0, Optional ByVal Length As Integer = 0) As String

        If Length = 0 Then Length = Expression.Length
        Return Encoding.Default.GetString(Expression, Index, Length)

    End Function

    ''' <summary>
    ''' Splits file _SourceFileName into pieces of _ChunkSizeBytes bytes in outputpath. Returns "ok"
    ''' on success, text starting with "ERROR" when the file fits in one piece, or the exception
    ''' text. Progress goes out through the BackgroundWorker whose number is vilkentag.
    ''' </summary>
    Public Function uppdateraInterfaceextra(ByVal vilkentag As Integer, ByVal _SourceFileName As String, ByVal _ChunkSizeBytes As Integer, ByVal outputpath As String) As String
        ' Locals are declared before the Try so the Finally can test and close the streams at
        ' whatever point the Try reached.
        Dim _BinaryReader As BinaryReader
        Dim _buffer As Byte()
        Dim _BinaryWriter As BinaryWriter
        Dim _FileLeft As Long
        Dim _FullChunks As Short
        Dim _ChunkLoop As Short
        CheckForIllegalCrossThreadCalls = False
        Dim _FileStream As FileStream
        Dim _NewFileName As String
        Dim _NewFileStream As FileStream
        ' The percent that each full piece adds. ReportProgress takes an Integer, so the value is
        ' rounded when sent, e.g. 33.33 goes out as 33 and 16.67 as 17.
        Dim _ProgressStep As Double
        Dim _NewFilePosition As Long
        Dim _BaseFileName As String
        Try
            ' Cleared at the start, so a failure text from an earlier split does not carry over
            ' into this one.
            _Error = ""
            ' FileMode.Open throws for a missing or locked source. The Catch then returns that
            ' exception text, which shows red in the row.
            _FileStream = New FileStream(_SourceFileName, FileMode.Open, FileAccess.Read)
            _BinaryReader = New BinaryReader(_FileStream)
            _FileLeft = FileSize(_SourceFileName)

            ' Also stores the source's extension in this thread's fileext, which the naming steps
            ' below rely on; it has to run on the same thread as the split.
            _BaseFileName = FileBaseName(_SourceFileName)
            If Not File.Exists(_SourceFileName) Then
                Return _Error = "File " + Me.FileName + " doesn't exist"
            End If

            ' Equal size also counts as too small: a 10 MB file with 10 MB pieces returns this
            ' text, and so does an empty file with any positive piece size.
            If _FileLeft <= _ChunkSizeBytes Then
                Return "ERRORFilesize lesser than chunksize"
            End If


            '=================splitvärdena======================
            If _Error = "" Then
                ' Whole pieces, rounded down: a 35 MB file with 10 MB pieces gives 3.5, floored to
                ' 3. More than 32767 whole pieces overflow CShort. A piece size of 0 divides to
                ' infinity, which CShort also rejects. In either case the OverflowException text
                ' is returned.
                _FullChunks = CShort(Math.Floor(_FileLeft / _ChunkSizeBytes))
                ' With 3 full pieces each adds 33.33 percent, sent as 33; the final report of 100
                ' is what closes the row.
                _ProgressStep = 100 / _FullChunks
                ' Leaves the remainder, e.g. 35 MB - 3 x 10 MB = 5 MB. The product is computed as
                ' Long, so full pieces that total 2 GiB or more do not overflow.
                _FileLeft = _FileLeft - CLng(_FullChunks) * _ChunkSizeBytes


                ' No output folder means the source's own folder, e.g. "C:\music\song.mp3" writes
                ' to "C:\music".
                If outputpath = "" Then outputpath = Directory.GetParent(_SourceFileName).ToString
                ' CreateDirectory also creates any missing parent folders, so a nested path typed
                ' into the box works.
                If Not Directory.Exists(outputpath) Then 'CREATE Directory if not exists
                    Directory.CreateDirectory(outputpath)
                End If
                ' Reading starts at byte 0, so the pieces taken in order give back the source byte
                ' for byte.
                _BinaryReader.BaseStream.Seek(0, SeekOrigin.Begin)
                ' Piece numbers start at 1 and Format pads them to three digits, e.g. 7 gives
                ' "007"; from 1000 on the number simply grows longer.
                For _ChunkLoop = 1 To _FullChunks

                    _NewFileName = (outputpath & "\" & _BaseFileName & "-" & Format(_ChunkLoop, "000"))
                    ' Every occurrence of the extension is removed and the extension is then
                    ' appended after the number. For example "song.mp3" becomes "song.mp3-001",
                    ' then "song-001", then "song-001.mp3". A source with no extension leaves
                    ' fileext empty, which String.Replace does not take, so such pieces are only
                    ' numbered, e.g. "notes-001".
                    If fileext <> "" Then _NewFileName = _NewFileName.Replace(fileext, "")
                    _NewFileName &= fileext

                    ' A fresh array of exactly one piece is allocated for each piece, so about one
                    ' piece size of memory is held at a time.
                    ReDim _buffer(_ChunkSizeBytes - 1)
                    _BinaryReader.Read(_buffer, 0, _ChunkSizeBytes)
                    _NewFilePosition = _BinaryReader.BaseStream.Seek(0, SeekOrigin.Current)
                    ' An older piece with the same name is removed first; FileMode.Create below
                    ' would also replace it.
                    If File.Exists(_NewFileName) Then
                        File.Delete(_NewFileName)
                    End If

                    _NewFileStream = New FileStream(_NewFileName, FileMode.Create)
                    _BinaryWriter = New BinaryWriter(_NewFileStream)
                    ' The whole buffer is written, so each full piece is exactly _ChunkSizeBytes
                    ' bytes long.
                    _BinaryWriter.Write(_buffer)
                    _NewFileStream.Flush()
                    ' Closing the writer also closes _NewFileStream. The next Close has no further
                    ' effect, and the Finally closes it once more without harm.
                    _BinaryWriter.Close()
                    _NewFileStream.Close()

                    ' Progress has to go through the worker that is running this call, because
                    ' each worker's ProgressChanged handler updates only the row tagged with its
                    ' own number. ReportProgress throws InvalidOperationException unless that
                    ' worker has WorkerReportsProgress set, and such an exception lands in the
                    ' Catch below.
                    Select Case vilkentag
                        Case 1
                            BackgroundWorker1.ReportProgress(_ProgressStep)

                        Case 2
                            BackgroundWorker2.ReportProgress(_ProgressStep)

                        Case 3
                            BackgroundWorker3.ReportProgress(_ProgressStep)

                        Case 4
                            BackgroundWorker4.ReportProgress(_ProgressStep)

                        Case 5
                            BackgroundWorker5.ReportProgress(_ProgressStep)

                        Case 6
                            BackgroundWorker6.ReportProgress(_ProgressStep)

                        Case 7
                            BackgroundWorker7.ReportProgress(_ProgressStep)

                        Case 8
                            BackgroundWorker8.ReportProgress(_ProgressStep)

                        Case 9
                            BackgroundWorker9.ReportProgress(_ProgressStep)

                        Case 10
                            BackgroundWorker10.ReportProgress(_ProgressStep)

                        Case 11
                            BackgroundWorker11.ReportProgress(_ProgressStep)

                        Case 12
                            BackgroundWorker12.ReportProgress(_ProgressStep)

                        Case 13
                            BackgroundWorker13.ReportProgress(_ProgressStep)

                        Case 14
                            BackgroundWorker14.ReportProgress(_ProgressStep)

                        Case 15
                            BackgroundWorker15.ReportProgress(_ProgressStep)

                        Case 16
                            BackgroundWorker16.ReportProgress(_ProgressStep)

                        Case 17
                            BackgroundWorker17.ReportProgress(_ProgressStep)

                        Case 18
                            BackgroundWorker18.ReportProgress(_ProgressStep)

                        Case 19
                            BackgroundWorker19.ReportProgress(_ProgressStep)

                        Case 20
                            BackgroundWorker20.ReportProgress(_ProgressStep)

                        Case 21
                            BackgroundWorker21.ReportProgress(_ProgressStep)

                        Case 22
                            BackgroundWorker22.ReportProgress(_ProgressStep)

                        Case 23
                            BackgroundWorker23.ReportProgress(_ProgressStep)

                        Case 24
                            BackgroundWorker24.ReportProgress(_ProgressStep)

                        Case 25
                            BackgroundWorker25.ReportProgress(_ProgressStep)

                    End Select

                Next _ChunkLoop

                ' A remainder is left unless the size is an exact multiple; e.g. 30 MB with 10 MB
                ' pieces leaves 0 and writes no extra piece.
                If _FileLeft > 0 Then
                    ' After Next, _ChunkLoop is one past _FullChunks, so the remainder gets the
                    ' next number. For example, 35 MB split into 10 MB pieces ends with
                    ' "song-004.mp3", which holds 5 MB.
                    _NewFileName = (outputpath & "\" & _BaseFileName & "-" & Format(_ChunkLoop, "000"))
                    If fileext <> "" Then _NewFileName = _NewFileName.Replace(fileext, "")
                    _NewFileName &= fileext

                    ' The remainder is smaller than the piece size, which is an Integer, so CInt
                    ' cannot overflow here.
                    ReDim _buffer(CInt(_FileLeft - 1))
                    _BinaryReader.Read(_buffer, 0, CInt(_FileLeft))
                    If File.Exists(_NewFileName) Then
                        File.Delete(_NewFileName)
                    End If
                    _NewFileStream = New FileStream(_NewFileName, FileMode.Create)
                    _BinaryWriter = New BinaryWriter(_NewFileStream)
                    _BinaryWriter.Write(_buffer)
                    _NewFileStream.Flush()
                    _BinaryWriter.Close()
                    _NewFileStream.Close()

                End If
                ' 100 is sent once after all pieces, with or without a remainder. The handler
                ' turns it into the OK cell and a green row.
                Select Case vilkentag
                    Case 1
                        BackgroundWorker1.ReportProgress(100)

                    Case 2
                        BackgroundWorker2.ReportProgress(100)

                    Case 3
                        BackgroundWorker3.ReportProgress(100)

                    Case 4
                        BackgroundWorker4.ReportProgress(100)

                    Case 5
                        BackgroundWorker5.ReportProgress(100)

                    Case 6
                        BackgroundWorker6.ReportProgress(100)

                    Case 7
                        BackgroundWorker7.ReportProgress(100)

                    Case 8
                        BackgroundWorker8.ReportProgress(100)

                    Case 9
                        BackgroundWorker9.ReportProgress(100)

                    Case 10
                        BackgroundWorker10.ReportProgress(100)

                    Case 11
                        BackgroundWorker11.ReportProgress(100)

                    Case 12
                        BackgroundWorker12.ReportProgress(100)

                    Case 13
                        BackgroundWorker13.ReportProgress(100)

                    Case 14
                        BackgroundWorker14.ReportProgress(100)

                    Case 15
                        BackgroundWorker15.ReportProgress(100)

                    Case 16
                        BackgroundWorker16.ReportProgress(100)

                    Case 17
                        BackgroundWorker17.ReportProgress(100)

                    Case 18
                        BackgroundWorker18.ReportProgress(100)

                    Case 19
                        BackgroundWorker19.ReportProgress(100)

                    Case 20
                        BackgroundWorker20.ReportProgress(100)

                    Case 21
                        BackgroundWorker21.ReportProgress(100)

                    Case 22
                        BackgroundWorker22.ReportProgress(100)

                    Case 23
                        BackgroundWorker23.ReportProgress(100)

                    Case 24
                        BackgroundWorker24.ReportProgress(100)

                    Case 25
                        BackgroundWorker25.ReportProgress(100)
                End Select
                ' The source is closed before the optional delete, because a file still held open
                ' here could not be deleted.
                _FileStream.Close()
                ' This runs only after every piece is written. An exception before this point
                ' leaves the source in place.
                If DeleteFileAfterSplit Then File.Delete(_SourceFileName)
                _Error = ""
            End If ' If _Error = ""

            ' uppdateraInterface treats only this exact text as success.
            Return "ok"

        Catch ex As Exception
            ' The full exception text, stack trace included, is kept in _Error and also returned,
            ' so it appears in the red Result cell.
            _Error = ex.ToString
            Return ex.ToString
        Finally
            ' An early return or an exception still releases the source and any open piece.
            If _NewFileStream IsNot Nothing Then _NewFileStream.Close()
            If _FileStream IsNot Nothing Then _FileStream.Close()
            _BinaryWriter = Nothing
            _NewFileStream = Nothing
            _BinaryReader = Nothing
            _FileStream = Nothing


        End Try
    End Function

    ''' <summary>
    ''' Runs on the UI thread for each report from BackgroundWorker1. A report of 100, or a total
    ''' that has already reached 100, adds OK in the Result column, sets Status to 100 and colours
    ''' the row green. Any other report is added to _Progress and shown. For example, a 35 MB file
    ''' in 10 MB pieces shows 33, 66, 99 and then OK.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 100 Or _Progress >= 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items
                ' Rows are found by the worker number kept in their Status tag. The loop stops at
                ' the first match, which the row clearing in cmdStart_Click keeps unique.
                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 1 Then
                    _Lvw.SubItems.Add("OK")
                    ' Status is set to 100 whatever the total was, e.g. it replaces 99 or 102.
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next

        Else
            ' The total grows by each step. For worker 1 the total is also tested above, so once
            ' it reaches 100 the next report of any size marks the row OK.
            _Progress = _Progress + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items
                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 1 Then
                    _Lvw.SubItems(1).Text = _Progress
                    Exit Sub
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Same as BackgroundWorker1's handler, for tag 2 and _Progress2, including the test on the
    ''' total as well as on the report.
    ''' </summary>
    Private Sub BackgroundWorker2_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker2.ProgressChanged
        If e.ProgressPercentage = 100 Or _Progress2 >= 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 2 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next

        Else
            _Progress2 = _Progress2 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 2 Then
                    ' Written only into the row tagged 2; the Double total is turned into text,
                    ' e.g. 66 after two steps of 33.
                    _Lvw.SubItems(1).Text = _Progress2
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Here only a report of exactly 100 finishes the row, and the running total is not tested.
    ''' With 6 pieces, where 16.67 is sent as 17, Status reads 102 until the final 100 arrives.
    ''' </summary>
    Private Sub BackgroundWorker3_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker3.ProgressChanged

        If e.ProgressPercentage = 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 3 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            ' Worker 3's total only feeds the Status text; it plays no part in finishing the row.
            _Progress3 = _Progress3 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 3 Then
                    _Lvw.SubItems(1).Text = _Progress3
                    Exit Sub
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Same as BackgroundWorker3's handler, for tag 4 and _Progress4.
    ''' </summary>
    Private Sub BackgroundWorker4_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker4.ProgressChanged
        If e.ProgressPercentage = 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 4 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress4 = _Progress4 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 4 Then
                    _Lvw.SubItems(1).Text = _Progress4
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same as BackgroundWorker3's handler, for tag 5 and _Progress5.
    ''' </summary>
    Private Sub BackgroundWorker5_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker5.ProgressChanged
        If e.ProgressPercentage = 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 5 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress5 = _Progress5 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 5 Then
                    _Lvw.SubItems(1).Text = _Progress5
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' From worker 6 on, the finishing test is Not &lt; 100, so any report of 100 or more closes
    ''' the row, and the running total is not tested.
    ''' </summary>
    Private Sub BackgroundWorker6_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker6.ProgressChanged
        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 6 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress6 = _Progress6 + e.ProgressPercentage


            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 6 Then
                    _Lvw.SubItems(1).Text = _Progress6
                    Exit Sub
                End If
            Next
        End If

    End Sub
    Private Sub BackgroundWorker7_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker7.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 7 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress7 = _Progress7 + e.ProgressPercentage


            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 7 Then
                    _Lvw.SubItems(1).Text = _Progress7
                    Exit Sub
                End If
            Next
        End If
    End Sub
    Private Sub BackgroundWorker8_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker8.ProgressChanged

        ' Tag 8 and _Progress8; otherwise the same as BackgroundWorker6's handler.
        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 8 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress8 = _Progress8 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 8 Then
                    _Lvw.SubItems(1).Text = _Progress8
                    Exit Sub
                End If
            Next
        End If
    End Sub
    Private Sub BackgroundWorker9_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker9.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 9 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress9 = _Progress9 + e.ProgressPercentage


            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 9 Then
                    _Lvw.SubItems(1).Text = _Progress9
                    Exit Sub
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Tag 10 and _Progress10; a report of 100 or more marks the row OK.
    ''' </summary>
    Private Sub BackgroundWorker10_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker10.ProgressChanged
        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 10 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else

            _Progress10 = _Progress10 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 10 Then
                    _Lvw.SubItems(1).Text = _Progress10
                    Exit Sub
                End If
            Next

        End If
    End Sub


    ''' <summary>
    ''' Tag 11 and _Progress11; otherwise the same as BackgroundWorker6's handler.
    ''' </summary>
    Private Sub BackgroundWorker11_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker11.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 11 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress11 = _Progress11 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 11 Then
                    _Lvw.SubItems(1).Text = _Progress11
                    Exit Sub
                End If
            Next
        End If
    End Sub


    Private Sub BackgroundWorker12_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker12.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 12 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress12 = _Progress12 + e.ProgressPercentage


            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 12 Then
                    _Lvw.SubItems(1).Text = _Progress12
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Tag 13 and _Progress13; a report of 100 or more marks the row OK.
    ''' </summary>
    Private Sub BackgroundWorker13_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker13.ProgressChanged


        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 13 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else

            _Progress13 = _Progress13 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 13 Then
                    _Lvw.SubItems(1).Text = _Progress13
                    Exit Sub
                End If
            Next

        End If

    End Sub

    Private Sub BackgroundWorker14_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker14.ProgressChanged


        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 14 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress14 = _Progress14 + e.ProgressPercentage


            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 14 Then
                    _Lvw.SubItems(1).Text = _Progress14
                    Exit Sub
                End If
            Next
        End If
    End Sub


    Private Sub BackgroundWorker15_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker15.ProgressChanged
        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 15 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress15 = _Progress15 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 15 Then
                    _Lvw.SubItems(1).Text = _Progress15
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Tag 16 and _Progress16; otherwise the same as BackgroundWorker6's handler.
    ''' </summary>
    Private Sub BackgroundWorker16_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker16.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 16 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else

            _Progress16 = _Progress16 + e.ProgressPercentage


            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 16 Then
                    _Lvw.SubItems(1).Text = _Progress16
                    Exit Sub
                End If
            Next

        End If
    End Sub
    Private Sub BackgroundWorker17_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker17.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 17 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress17 = _Progress17 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 17 Then
                    _Lvw.SubItems(1).Text = _Progress17
                    Exit Sub
                End If
            Next
        End If
    End Sub
    Private Sub BackgroundWorker18_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker18.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 18 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress18 = _Progress18 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 18 Then
                    _Lvw.SubItems(1).Text = _Progress18
                    Exit Sub
                End If
            Next
        End If
    End Sub
    Private Sub BackgroundWorker19_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker19.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 19 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress19 = _Progress19 + e.ProgressPercentage


            Dim _Lvw As ListViewItem
            Dim _tagvärde As String

            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 19 Then
                    _Lvw.SubItems(1).Text = _Progress19
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Tag 20 and _Progress20; a report of 100 or more marks the row OK.
    ''' </summary>
    Private Sub BackgroundWorker20_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker20.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 20 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress20 = _Progress20 + e.ProgressPercentage
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 20 Then
                    _Lvw.SubItems(1).Text = _Progress20
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub BackgroundWorker21_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker21.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 21 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress21 = _Progress21 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 21 Then
                    _Lvw.SubItems(1).Text = _Progress21
                    Exit Sub
                End If
            Next
        End If
    End Sub
    Private Sub BackgroundWorker22_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker22.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 22 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress22 = _Progress22 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 22 Then
                    _Lvw.SubItems(1).Text = _Progress22
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Tag 23 and _Progress23; otherwise the same as BackgroundWorker6's handler.
    ''' </summary>
    Private Sub BackgroundWorker23_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker23.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 23 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress23 = _Progress23 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 23 Then
                    _Lvw.SubItems(1).Text = _Progress23
                    Exit Sub
                End If
            Next
        End If
    End Sub
    Private Sub BackgroundWorker24_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker24.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 24 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress24 = _Progress24 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 24 Then
                    _Lvw.SubItems(1).Text = _Progress24
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The last handler, for tag 25 and _Progress25, which matches the highest worker number that
    ''' startbgworkers can pick.
    ''' </summary>
    Private Sub BackgroundWorker25_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker25.ProgressChanged

        If Not e.ProgressPercentage < 100 Then
            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 25 Then
                    _Lvw.SubItems.Add("OK")
                    _Lvw.SubItems(1).Text = 100
                    _Lvw.BackColor = Color.Green
                    Exit Sub
                End If
            Next
        Else
            _Progress25 = _Progress25 + e.ProgressPercentage

            Dim _Lvw As ListViewItem
            Dim _tagvärde As String
            For Each _Lvw In ListView1.Items

                _tagvärde = _Lvw.SubItems(1).Tag.ToString
                If _tagvärde = 25 Then
                    _Lvw.SubItems(1).Text = _Progress25
                    Exit Sub
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Runs on BackgroundWorker1's thread, with the path from RunWorkerAsync in e. The number
    ''' logged in RunningBGListBox2 is what Timer1_Tick checks to tell that a run is still going,
    ''' and RunWorkerCompleted removes it again.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("1")
        ' ChunkSizeBytes and the output folder text are read here on the worker thread, at the
        ' moment this worker starts.
        uppdateraInterface(1, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    ''' <summary>
    ''' Worker 2 follows the same steps, with number and tag 2.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("2")
        uppdateraInterface(2, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("3")
        uppdateraInterface(3, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker4_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker4.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("4")
        uppdateraInterface(4, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker5_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker5.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("5")
        uppdateraInterface(5, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker6_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker6.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("6")
        uppdateraInterface(6, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker7_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker7.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("7")
        uppdateraInterface(7, e, ChunkSizeBytes, txtOutputFolder.Text)

    End Sub
    Private Sub BackgroundWorker8_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker8.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("8")
        uppdateraInterface(8, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker9_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker9.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("9")
        uppdateraInterface(9, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    ''' <summary>
    ''' Worker 10 follows the same steps, with number and tag 10.
    ''' </summary>
    Private Sub BackgroundWorker10_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker10.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("10")
        uppdateraInterface(10, e, ChunkSizeBytes, txtOutputFolder.Text)

    End Sub
    Private Sub BackgroundWorker11_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker11.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("11")
        uppdateraInterface(11, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker12_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker12.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("12")
        uppdateraInterface(12, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker13_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker13.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("13")
        uppdateraInterface(13, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker14_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker14.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("14")
        uppdateraInterface(14, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker15_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker15.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("15")
        uppdateraInterface(15, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker16_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker16.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("16")
        uppdateraInterface(16, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker17_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker17.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("17")
        uppdateraInterface(17, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker18_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker18.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("18")
        uppdateraInterface(18, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker19_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker19.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("19")
        uppdateraInterface(19, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker20_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker20.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("20")
        uppdateraInterface(20, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker21_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker21.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("21")
        uppdateraInterface(21, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker22_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker22.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("22")
        uppdateraInterface(22, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker23_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker23.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("23")
        uppdateraInterface(23, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker24_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker24.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("24")
        uppdateraInterface(24, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub
    Private Sub BackgroundWorker25_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker25.DoWork
        CheckForIllegalCrossThreadCalls = False
        RunningBGListBox2.Items.Add("25")
        ' Worker 25 passes tag 25, the last Case that uppdateraInterfaceextra sends progress to.
        uppdateraInterface(25, e, ChunkSizeBytes, txtOutputFolder.Text)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after BackgroundWorker1's DoWork returns. Its total goes back to 0 and
    ''' its number leaves RunningBGListBox2; once no number is left, the next Timer1 tick ends the
    ''' run.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        _Progress = 0
        ' Remove drops the first item equal to "1", which is the one this worker's DoWork added.
        RunningBGListBox2.Items.Remove("1")
    End Sub
    ''' <summary>
    ''' Worker 2's total is reset and its number removed, the same as for worker 1.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        _Progress2 = 0
        RunningBGListBox2.Items.Remove("2")
    End Sub
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        _Progress3 = 0
        RunningBGListBox2.Items.Remove("3")
    End Sub
    Private Sub BackgroundWorker4_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker4.RunWorkerCompleted
        _Progress4 = 0
        RunningBGListBox2.Items.Remove("4")
    End Sub
    Private Sub BackgroundWorker5_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker5.RunWorkerCompleted
        _Progress5 = 0
        RunningBGListBox2.Items.Remove("5")
    End Sub
    Private Sub BackgroundWorker6_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker6.RunWorkerCompleted
        _Progress6 = 0
        RunningBGListBox2.Items.Remove("6")
    End Sub
    Private Sub BackgroundWorker7_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker7.RunWorkerCompleted
        _Progress7 = 0
        RunningBGListBox2.Items.Remove("7")
    End Sub
    Private Sub BackgroundWorker8_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker8.RunWorkerCompleted
        _Progress8 = 0
        RunningBGListBox2.Items.Remove("8")
    End Sub
    Private Sub BackgroundWorker9_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker9.RunWorkerCompleted
        _Progress9 = 0
        RunningBGListBox2.Items.Remove("9")
    End Sub
    Private Sub BackgroundWorker10_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker10.RunWorkerCompleted
        _Progress10 = 0
        RunningBGListBox2.Items.Remove("10")
    End Sub
    Private Sub BackgroundWorker11_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker11.RunWorkerCompleted
        _Progress11 = 0
        RunningBGListBox2.Items.Remove("11")
    End Sub
    Private Sub BackgroundWorker12_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker12.RunWorkerCompleted
        _Progress12 = 0
        RunningBGListBox2.Items.Remove("12")
    End Sub
    ''' <summary>
    ''' Worker 13's total is reset and its number removed, the same as for worker 1.
    ''' </summary>
    Private Sub BackgroundWorker13_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker13.RunWorkerCompleted
        _Progress13 = 0
        RunningBGListBox2.Items.Remove("13")
    End Sub
    Private Sub BackgroundWorker14_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker14.RunWorkerCompleted
        _Progress14 = 0
        RunningBGListBox2.Items.Remove("14")
    End Sub
    Private Sub BackgroundWorker15_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker15.RunWorkerCompleted
        _Progress15 = 0
        RunningBGListBox2.Items.Remove("15")
    End Sub
    Private Sub BackgroundWorker16_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker16.RunWorkerCompleted
        _Progress16 = 0
        RunningBGListBox2.Items.Remove("16")
    End Sub
    Private Sub BackgroundWorker17_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker17.RunWorkerCompleted
        _Progress17 = 0
        RunningBGListBox2.Items.Remove("17")
    End Sub
    Private Sub BackgroundWorker18_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker18.RunWorkerCompleted
        _Progress18 = 0
        RunningBGListBox2.Items.Remove("18")
    End Sub
    Private Sub BackgroundWorker19_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker19.RunWorkerCompleted
        _Progress19 = 0
        RunningBGListBox2.Items.Remove("19")
    End Sub
    Private Sub BackgroundWorker20_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker20.RunWorkerCompleted
        _Progress20 = 0
        RunningBGListBox2.Items.Remove("20")
    End Sub
    Private Sub BackgroundWorker21_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker21.RunWorkerCompleted
        _Progress21 = 0
        RunningBGListBox2.Items.Remove("21")
    End Sub
    Private Sub BackgroundWorker22_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker22.RunWorkerCompleted
        _Progress22 = 0
        RunningBGListBox2.Items.Remove("22")
    End Sub
    Private Sub BackgroundWorker23_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker23.RunWorkerCompleted
        _Progress23 = 0
        RunningBGListBox2.Items.Remove("23")
    End Sub
    Private Sub BackgroundWorker24_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker24.RunWorkerCompleted
        _Progress24 = 0
        RunningBGListBox2.Items.Remove("24")
    End Sub
    ''' <summary>
    ''' For the last worker, _Progress25 is reset and number 25 is removed.
    ''' </summary>
    Private Sub BackgroundWorker25_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker25.RunWorkerCompleted
        _Progress25 = 0
        RunningBGListBox2.Items.Remove("25")
    End Sub
    ''' <summary>
    ''' The result of the connection check at load, reused by Timer1_Tick to decide whether to
    ''' reload the browser page after a run.
    ''' </summary>
    Dim connstat As Boolean
    ''' <summary>
    ''' Both cases disable cancel and add the three columns in the order the rest of the form
    ''' indexes them: SubItems(0) File, (1) Status with the worker tag, and (2) Result. With a
    ''' connection, WebBrowser1 also loads a page with script errors hidden, and TabControl1
    ''' switches to its second tab.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The check runs on the UI thread during Load, before the form is first shown, and its
        ' result is used at once.
        connstat = connstatus.CheckForInternetConnection
        Select Case connstat
            Case False
                cmdCancel.Enabled = False
                ListView1.Columns.Add("File", 350)
                ListView1.Columns.Add("Status", 70)
                ListView1.Columns.Add("Result", 58)
            Case True
                cmdCancel.Enabled = False
                ListView1.Columns.Add("File", 350)
                ListView1.Columns.Add("Status", 70)
                ListView1.Columns.Add("Result", 58)
                WebBrowser1.ScriptErrorsSuppressed = True
                WebBrowser1.Navigate("garretra.wordpress.com")
                WebBrowser1.Focus()
                TabControl1.SelectedIndex = 1
        End Select
    End Sub

    ''' <summary>
    ''' A new instance is shown modeless on each click, so several can be open at once.
    ''' </summary>
    Private Sub helpbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpbut.Click
        Dim aboutfrm As New abouttordatix
        aboutfrm.Show()
    End Sub

    ''' <summary>
    ''' Close raises Form1_Closing, which keeps the form open while Processing is True.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Polls until no worker number is listed, then ends the run: Processing is cleared, cancel is
    ''' disabled, GroupBox1 is enabled and the timer stops, so it does nothing until the next start
    ''' click.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If RunningBGListBox2.Items.Count = 0 Then
            CheckForIllegalCrossThreadCalls = False
            Processing = False
            cmdCancel.Enabled = False
            GroupBox1.Enabled = True
            Timer1.Stop()

            ' If a connection was found at load, the page is loaded again and its tab brought
            ' forward after each run.
            Select Case connstat
                Case False
                Case True
                    WebBrowser1.ScriptErrorsSuppressed = True
                    WebBrowser1.Navigate("garretra.wordpress.com")
                    WebBrowser1.Focus()
                    TabControl1.SelectedIndex = 1
            End Select

        Else

        End If
    End Sub

    ''' <summary>
    ''' Brings the form above other windows for one second. The Sleep holds the UI thread for that
    ''' second, so the form neither repaints nor responds until TopMost is reset.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        Me.TopMost = True
        Threading.Thread.Sleep(1000)
        Me.TopMost = False
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub
    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated

    End Sub
End Class
