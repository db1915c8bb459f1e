Partial Class abouttordatix
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FadeTimer As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(abouttordatix))
        Me.FadeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'FadeTimer
        '
        Me.FadeTimer.Interval = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(200, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Close"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(188, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 82)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Contact me at:     author@mail.example   Job Works will be done in " & _
            "C,CPP,JAVA(Core and Adv),VB.NET,VB,ASP,VC++,    ASP.NET,Linux Internals"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(188, -2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 80)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "J.DOE     MSc(Computer Science),     Master's Diploma in Computer" & _
            " Software(M.D.C.S)  Working as Senior Programmer in Example Corp"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.Location = New System.Drawing.Point(4, -2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(184, 224)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'abouttordatix
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 221)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.Label2, Me.Label1, Me.PictureBox1})
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "abouttordatix"
        Me.Opacity = 0.10000000149011612
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About the Author"
        Me.ResumeLayout(False)

    End Sub

End Class
