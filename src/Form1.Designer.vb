Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.RunningBGListBox2 = New System.Windows.Forms.ListBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.cmdBrowseFolder = New System.Windows.Forms.Button
        Me.txtChunkSize = New System.Windows.Forms.TextBox
        Me.lblChunkSize = New System.Windows.Forms.Label
        Me.txtOutputFolder = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdBrowseFile = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.helpbut = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.BackgroundWorker11 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker10 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker6 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker9 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker7 = New System.ComponentModel.BackgroundWorker
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.BackgroundWorker8 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker18 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker12 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker19 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker17 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker20 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker13 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker16 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker14 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker15 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker21 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker22 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker23 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker24 = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorker25 = New System.ComponentModel.BackgroundWorker
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(937, 620)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RunningBGListBox2)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cmdExit)
        Me.TabPage1.Controls.Add(Me.cmdCancel)
        Me.TabPage1.Controls.Add(Me.cmdStart)
        Me.TabPage1.Controls.Add(Me.helpbut)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(929, 594)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Mp3-Splitter"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'RunningBGListBox2
        '
        Me.RunningBGListBox2.FormattingEnabled = True
        Me.RunningBGListBox2.Location = New System.Drawing.Point(365, 401)
        Me.RunningBGListBox2.Name = "RunningBGListBox2"
        Me.RunningBGListBox2.Size = New System.Drawing.Size(120, 30)
        Me.RunningBGListBox2.TabIndex = 23
        Me.RunningBGListBox2.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(420, 49)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(502, 320)
        Me.ListView1.TabIndex = 29
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Controls.Add(Me.cmdBrowseFolder)
        Me.GroupBox1.Controls.Add(Me.txtChunkSize)
        Me.GroupBox1.Controls.Add(Me.lblChunkSize)
        Me.GroupBox1.Controls.Add(Me.txtOutputFolder)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdBrowseFile)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 291)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Split file(s)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(82, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 20
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(82, 10)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(256, 173)
        Me.ListBox1.TabIndex = 19
        '
        'cmdBrowseFolder
        '
        Me.cmdBrowseFolder.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowseFolder.Location = New System.Drawing.Point(344, 221)
        Me.cmdBrowseFolder.Name = "cmdBrowseFolder"
        Me.cmdBrowseFolder.Size = New System.Drawing.Size(56, 24)
        Me.cmdBrowseFolder.TabIndex = 16
        Me.cmdBrowseFolder.Text = "Browse"
        Me.cmdBrowseFolder.UseVisualStyleBackColor = False
        '
        'txtChunkSize
        '
        Me.txtChunkSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChunkSize.Location = New System.Drawing.Point(110, 249)
        Me.txtChunkSize.Name = "txtChunkSize"
        Me.txtChunkSize.Size = New System.Drawing.Size(80, 20)
        Me.txtChunkSize.TabIndex = 15
        Me.txtChunkSize.Text = "10"
        '
        'lblChunkSize
        '
        Me.lblChunkSize.Location = New System.Drawing.Point(6, 251)
        Me.lblChunkSize.Name = "lblChunkSize"
        Me.lblChunkSize.Size = New System.Drawing.Size(98, 24)
        Me.lblChunkSize.TabIndex = 14
        Me.lblChunkSize.Text = "Split to size in MB:"
        '
        'txtOutputFolder
        '
        Me.txtOutputFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOutputFolder.Location = New System.Drawing.Point(82, 225)
        Me.txtOutputFolder.Name = "txtOutputFolder"
        Me.txtOutputFolder.Size = New System.Drawing.Size(228, 20)
        Me.txtOutputFolder.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Output Folder :"
        '
        'cmdBrowseFile
        '
        Me.cmdBrowseFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowseFile.Location = New System.Drawing.Point(344, 177)
        Me.cmdBrowseFile.Name = "cmdBrowseFile"
        Me.cmdBrowseFile.Size = New System.Drawing.Size(56, 32)
        Me.cmdBrowseFile.TabIndex = 9
        Me.cmdBrowseFile.Text = "Browse"
        Me.cmdBrowseFile.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Files to split:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Max 20"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(420, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Processwindow"
        '
        'cmdExit
        '
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Location = New System.Drawing.Point(55, 337)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(72, 32)
        Me.cmdExit.TabIndex = 26
        Me.cmdExit.Text = "Exit"
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(150, 336)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 32)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.Visible = False
        '
        'cmdStart
        '
        Me.cmdStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStart.Location = New System.Drawing.Point(256, 336)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(72, 32)
        Me.cmdStart.TabIndex = 24
        Me.cmdStart.Text = "Start"
        '
        'helpbut
        '
        Me.helpbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.helpbut.Location = New System.Drawing.Point(334, 336)
        Me.helpbut.Name = "helpbut"
        Me.helpbut.Size = New System.Drawing.Size(72, 32)
        Me.helpbut.TabIndex = 28
        Me.helpbut.Text = "Ab&out"
        Me.helpbut.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.WebBrowser1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(929, 594)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "About"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(923, 588)
        Me.WebBrowser1.TabIndex = 32
        '
        'BackgroundWorker11
        '
        Me.BackgroundWorker11.WorkerReportsProgress = True
        '
        'BackgroundWorker10
        '
        Me.BackgroundWorker10.WorkerReportsProgress = True
        '
        'BackgroundWorker6
        '
        Me.BackgroundWorker6.WorkerReportsProgress = True
        '
        'BackgroundWorker9
        '
        Me.BackgroundWorker9.WorkerReportsProgress = True
        '
        'BackgroundWorker7
        '
        Me.BackgroundWorker7.WorkerReportsProgress = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipText = "All Done"
        Me.NotifyIcon1.BalloonTipTitle = "Split Mp3 files"
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Mp3 Splitter"
        Me.NotifyIcon1.Visible = True
        '
        'BackgroundWorker8
        '
        Me.BackgroundWorker8.WorkerReportsProgress = True
        '
        'BackgroundWorker18
        '
        Me.BackgroundWorker18.WorkerReportsProgress = True
        '
        'BackgroundWorker12
        '
        Me.BackgroundWorker12.WorkerReportsProgress = True
        '
        'BackgroundWorker19
        '
        Me.BackgroundWorker19.WorkerReportsProgress = True
        '
        'BackgroundWorker17
        '
        Me.BackgroundWorker17.WorkerReportsProgress = True
        '
        'BackgroundWorker20
        '
        Me.BackgroundWorker20.WorkerReportsProgress = True
        '
        'BackgroundWorker13
        '
        Me.BackgroundWorker13.WorkerReportsProgress = True
        '
        'BackgroundWorker16
        '
        Me.BackgroundWorker16.WorkerReportsProgress = True
        '
        'BackgroundWorker14
        '
        Me.BackgroundWorker14.WorkerReportsProgress = True
        '
        'BackgroundWorker5
        '
        Me.BackgroundWorker5.WorkerReportsProgress = True
        '
        'BackgroundWorker15
        '
        Me.BackgroundWorker15.WorkerReportsProgress = True
        '
        'BackgroundWorker4
        '
        Me.BackgroundWorker4.WorkerReportsProgress = True
        '
        'BackgroundWorker2
        '
        Me.BackgroundWorker2.WorkerReportsProgress = True
        '
        'BackgroundWorker3
        '
        Me.BackgroundWorker3.WorkerReportsProgress = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'BackgroundWorker21
        '
        Me.BackgroundWorker21.WorkerReportsProgress = True
        '
        'BackgroundWorker22
        '
        Me.BackgroundWorker22.WorkerReportsProgress = True
        '
        'BackgroundWorker23
        '
        Me.BackgroundWorker23.WorkerReportsProgress = True
        '
        'BackgroundWorker24
        '
        Me.BackgroundWorker24.WorkerReportsProgress = True
        '
        'BackgroundWorker25
        '
        Me.BackgroundWorker25.WorkerReportsProgress = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(951, 611)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Split Mp3 files www.garretra.se info@garretra.se " & Me.ProductVersion.ToString
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RunningBGListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents cmdBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents txtChunkSize As System.Windows.Forms.TextBox
    Friend WithEvents lblChunkSize As System.Windows.Forms.Label
    Friend WithEvents txtOutputFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdBrowseFile As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents helpbut As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents BackgroundWorker11 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker10 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker6 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker9 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker7 As System.ComponentModel.BackgroundWorker
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents BackgroundWorker8 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker18 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker12 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker19 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker17 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker20 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker13 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker16 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker14 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker15 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker21 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker22 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker23 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker24 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker25 As System.ComponentModel.BackgroundWorker
End Class
