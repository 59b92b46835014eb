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

    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents cmdPLAY As System.Windows.Forms.Button
    Friend WithEvents cmdPAUSE As System.Windows.Forms.Button
    Friend WithEvents cmdSTOP As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBmLeft As System.Windows.Forms.TextBox
    Friend WithEvents txtBmTop As System.Windows.Forms.TextBox
    Friend WithEvents txtBmWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtBmHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse2 As System.Windows.Forms.Button
    Friend WithEvents txtBmFileName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFlipvideo As System.Windows.Forms.Button
    Friend WithEvents cmdMirrorvideo As System.Windows.Forms.Button
    Friend WithEvents cmdFlip As System.Windows.Forms.Button
    Friend WithEvents cmdMirror As System.Windows.Forms.Button
    Friend WithEvents cmdSlide As System.Windows.Forms.Button
    Friend WithEvents cmdStrobe As System.Windows.Forms.Button
    Friend WithEvents cmdDisable As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVideoHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtVideoWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtVideoTop As System.Windows.Forms.TextBox
    Friend WithEvents txtVideoLeft As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse3 As System.Windows.Forms.Button
    Friend WithEvents txtFileName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MultiVideoPlayer1 As AxMultiVideoPlayerLib.AxMultiVideoPlayer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.cmdPLAY = New System.Windows.Forms.Button
        Me.cmdPAUSE = New System.Windows.Forms.Button
        Me.cmdSTOP = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TrackBar2 = New System.Windows.Forms.TrackBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBmHeight = New System.Windows.Forms.TextBox
        Me.txtBmWidth = New System.Windows.Forms.TextBox
        Me.txtBmTop = New System.Windows.Forms.TextBox
        Me.txtBmLeft = New System.Windows.Forms.TextBox
        Me.cmdBrowse2 = New System.Windows.Forms.Button
        Me.txtBmFileName = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdMirrorvideo = New System.Windows.Forms.Button
        Me.cmdFlipvideo = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmdDisable = New System.Windows.Forms.Button
        Me.cmdStrobe = New System.Windows.Forms.Button
        Me.cmdSlide = New System.Windows.Forms.Button
        Me.cmdMirror = New System.Windows.Forms.Button
        Me.cmdFlip = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TrackBar3 = New System.Windows.Forms.TrackBar
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtVideoHeight = New System.Windows.Forms.TextBox
        Me.txtVideoWidth = New System.Windows.Forms.TextBox
        Me.txtVideoTop = New System.Windows.Forms.TextBox
        Me.txtVideoLeft = New System.Windows.Forms.TextBox
        Me.cmdBrowse3 = New System.Windows.Forms.Button
        Me.txtFileName2 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.MultiVideoPlayer1 = New AxMultiVideoPlayerLib.AxMultiVideoPlayer
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MultiVideoPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Location = New System.Drawing.Point(0, 624)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(536, 24)
        Me.TrackBar1.TabIndex = 2
        '
        'cmdPLAY
        '
        Me.cmdPLAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLAY.Location = New System.Drawing.Point(16, 656)
        Me.cmdPLAY.Name = "cmdPLAY"
        Me.cmdPLAY.Size = New System.Drawing.Size(112, 32)
        Me.cmdPLAY.TabIndex = 4
        Me.cmdPLAY.Text = "PLAY"
        '
        'cmdPAUSE
        '
        Me.cmdPAUSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPAUSE.Location = New System.Drawing.Point(136, 656)
        Me.cmdPAUSE.Name = "cmdPAUSE"
        Me.cmdPAUSE.Size = New System.Drawing.Size(112, 32)
        Me.cmdPAUSE.TabIndex = 5
        Me.cmdPAUSE.Text = "PAUSE"
        '
        'cmdSTOP
        '
        Me.cmdSTOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSTOP.Location = New System.Drawing.Point(256, 656)
        Me.cmdSTOP.Name = "cmdSTOP"
        Me.cmdSTOP.Size = New System.Drawing.Size(112, 32)
        Me.cmdSTOP.TabIndex = 6
        Me.cmdSTOP.Text = "STOP"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdBrowse)
        Me.GroupBox1.Controls.Add(Me.txtFileName)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 48)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Video File"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(552, 12)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(88, 28)
        Me.cmdBrowse.TabIndex = 5
        Me.cmdBrowse.Text = "Browse..."
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(8, 16)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(536, 20)
        Me.txtFileName.TabIndex = 4
        Me.txtFileName.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TrackBar2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtBmHeight)
        Me.GroupBox2.Controls.Add(Me.txtBmWidth)
        Me.GroupBox2.Controls.Add(Me.txtBmTop)
        Me.GroupBox2.Controls.Add(Me.txtBmLeft)
        Me.GroupBox2.Controls.Add(Me.cmdBrowse2)
        Me.GroupBox2.Controls.Add(Me.txtBmFileName)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(648, 72)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Overlay Bitmap"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(616, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "100"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(448, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Alpha 0"
        '
        'TrackBar2
        '
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.Location = New System.Drawing.Point(488, 40)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(128, 24)
        Me.TrackBar2.TabIndex = 18
        Me.TrackBar2.Value = 100
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(320, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Height"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(208, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Width"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(104, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Top"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Left"
        '
        'txtBmHeight
        '
        Me.txtBmHeight.Location = New System.Drawing.Point(360, 40)
        Me.txtBmHeight.Name = "txtBmHeight"
        Me.txtBmHeight.Size = New System.Drawing.Size(64, 20)
        Me.txtBmHeight.TabIndex = 13
        Me.txtBmHeight.Text = "50"
        Me.txtBmHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBmWidth
        '
        Me.txtBmWidth.Location = New System.Drawing.Point(240, 40)
        Me.txtBmWidth.Name = "txtBmWidth"
        Me.txtBmWidth.Size = New System.Drawing.Size(64, 20)
        Me.txtBmWidth.TabIndex = 12
        Me.txtBmWidth.Text = "50"
        Me.txtBmWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBmTop
        '
        Me.txtBmTop.Location = New System.Drawing.Point(128, 40)
        Me.txtBmTop.Name = "txtBmTop"
        Me.txtBmTop.Size = New System.Drawing.Size(64, 20)
        Me.txtBmTop.TabIndex = 11
        Me.txtBmTop.Text = "150"
        Me.txtBmTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBmLeft
        '
        Me.txtBmLeft.Location = New System.Drawing.Point(32, 40)
        Me.txtBmLeft.Name = "txtBmLeft"
        Me.txtBmLeft.Size = New System.Drawing.Size(64, 20)
        Me.txtBmLeft.TabIndex = 10
        Me.txtBmLeft.Text = "0"
        Me.txtBmLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdBrowse2
        '
        Me.cmdBrowse2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse2.Location = New System.Drawing.Point(552, 8)
        Me.cmdBrowse2.Name = "cmdBrowse2"
        Me.cmdBrowse2.Size = New System.Drawing.Size(88, 28)
        Me.cmdBrowse2.TabIndex = 9
        Me.cmdBrowse2.Text = "Browse..."
        '
        'txtBmFileName
        '
        Me.txtBmFileName.Location = New System.Drawing.Point(8, 16)
        Me.txtBmFileName.Name = "txtBmFileName"
        Me.txtBmFileName.Size = New System.Drawing.Size(536, 20)
        Me.txtBmFileName.TabIndex = 8
        Me.txtBmFileName.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.cmdMirrorvideo)
        Me.GroupBox3.Controls.Add(Me.cmdFlipvideo)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(552, 248)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 144)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Video Effect"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(8, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 32)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Swap Video"
        '
        'cmdMirrorvideo
        '
        Me.cmdMirrorvideo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMirrorvideo.Location = New System.Drawing.Point(8, 96)
        Me.cmdMirrorvideo.Name = "cmdMirrorvideo"
        Me.cmdMirrorvideo.Size = New System.Drawing.Size(80, 32)
        Me.cmdMirrorvideo.TabIndex = 1
        Me.cmdMirrorvideo.Text = "Mirror layer 1"
        '
        'cmdFlipvideo
        '
        Me.cmdFlipvideo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFlipvideo.Location = New System.Drawing.Point(8, 56)
        Me.cmdFlipvideo.Name = "cmdFlipvideo"
        Me.cmdFlipvideo.Size = New System.Drawing.Size(80, 32)
        Me.cmdFlipvideo.TabIndex = 0
        Me.cmdFlipvideo.Text = "Flip layer 0"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdDisable)
        Me.GroupBox4.Controls.Add(Me.cmdStrobe)
        Me.GroupBox4.Controls.Add(Me.cmdSlide)
        Me.GroupBox4.Controls.Add(Me.cmdMirror)
        Me.GroupBox4.Controls.Add(Me.cmdFlip)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(552, 400)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(104, 224)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Bitmap Effects"
        '
        'cmdDisable
        '
        Me.cmdDisable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisable.Location = New System.Drawing.Point(8, 176)
        Me.cmdDisable.Name = "cmdDisable"
        Me.cmdDisable.Size = New System.Drawing.Size(80, 32)
        Me.cmdDisable.TabIndex = 5
        Me.cmdDisable.Text = "Disable"
        '
        'cmdStrobe
        '
        Me.cmdStrobe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStrobe.Location = New System.Drawing.Point(8, 136)
        Me.cmdStrobe.Name = "cmdStrobe"
        Me.cmdStrobe.Size = New System.Drawing.Size(80, 32)
        Me.cmdStrobe.TabIndex = 4
        Me.cmdStrobe.Text = "Strobe"
        '
        'cmdSlide
        '
        Me.cmdSlide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSlide.Location = New System.Drawing.Point(8, 96)
        Me.cmdSlide.Name = "cmdSlide"
        Me.cmdSlide.Size = New System.Drawing.Size(80, 32)
        Me.cmdSlide.TabIndex = 3
        Me.cmdSlide.Text = "Slide "
        '
        'cmdMirror
        '
        Me.cmdMirror.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMirror.Location = New System.Drawing.Point(8, 56)
        Me.cmdMirror.Name = "cmdMirror"
        Me.cmdMirror.Size = New System.Drawing.Size(80, 32)
        Me.cmdMirror.TabIndex = 2
        Me.cmdMirror.Text = "Mirror"
        '
        'cmdFlip
        '
        Me.cmdFlip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFlip.Location = New System.Drawing.Point(8, 16)
        Me.cmdFlip.Name = "cmdFlip"
        Me.cmdFlip.Size = New System.Drawing.Size(80, 32)
        Me.cmdFlip.TabIndex = 1
        Me.cmdFlip.Text = "Flip"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.TrackBar3)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.txtVideoHeight)
        Me.GroupBox5.Controls.Add(Me.txtVideoWidth)
        Me.GroupBox5.Controls.Add(Me.txtVideoTop)
        Me.GroupBox5.Controls.Add(Me.txtVideoLeft)
        Me.GroupBox5.Controls.Add(Me.cmdBrowse3)
        Me.GroupBox5.Controls.Add(Me.txtFileName2)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(648, 72)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Overlay Video"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(616, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 16)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "100"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(448, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Alpha 0"
        '
        'TrackBar3
        '
        Me.TrackBar3.AutoSize = False
        Me.TrackBar3.Location = New System.Drawing.Point(488, 40)
        Me.TrackBar3.Maximum = 100
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(128, 24)
        Me.TrackBar3.TabIndex = 18
        Me.TrackBar3.Value = 100
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(320, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Height"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(208, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Width"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(104, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Top"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Left"
        '
        'txtVideoHeight
        '
        Me.txtVideoHeight.Location = New System.Drawing.Point(360, 40)
        Me.txtVideoHeight.Name = "txtVideoHeight"
        Me.txtVideoHeight.Size = New System.Drawing.Size(64, 20)
        Me.txtVideoHeight.TabIndex = 13
        Me.txtVideoHeight.Text = "100"
        Me.txtVideoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVideoWidth
        '
        Me.txtVideoWidth.Location = New System.Drawing.Point(240, 40)
        Me.txtVideoWidth.Name = "txtVideoWidth"
        Me.txtVideoWidth.Size = New System.Drawing.Size(64, 20)
        Me.txtVideoWidth.TabIndex = 12
        Me.txtVideoWidth.Text = "100"
        Me.txtVideoWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVideoTop
        '
        Me.txtVideoTop.Location = New System.Drawing.Point(128, 40)
        Me.txtVideoTop.Name = "txtVideoTop"
        Me.txtVideoTop.Size = New System.Drawing.Size(64, 20)
        Me.txtVideoTop.TabIndex = 11
        Me.txtVideoTop.Text = "0"
        Me.txtVideoTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVideoLeft
        '
        Me.txtVideoLeft.Location = New System.Drawing.Point(32, 40)
        Me.txtVideoLeft.Name = "txtVideoLeft"
        Me.txtVideoLeft.Size = New System.Drawing.Size(64, 20)
        Me.txtVideoLeft.TabIndex = 10
        Me.txtVideoLeft.Text = "0"
        Me.txtVideoLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdBrowse3
        '
        Me.cmdBrowse3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse3.Location = New System.Drawing.Point(552, 8)
        Me.cmdBrowse3.Name = "cmdBrowse3"
        Me.cmdBrowse3.Size = New System.Drawing.Size(88, 28)
        Me.cmdBrowse3.TabIndex = 9
        Me.cmdBrowse3.Text = "Browse..."
        '
        'txtFileName2
        '
        Me.txtFileName2.Location = New System.Drawing.Point(8, 16)
        Me.txtFileName2.Name = "txtFileName2"
        Me.txtFileName2.Size = New System.Drawing.Size(536, 20)
        Me.txtFileName2.TabIndex = 8
        Me.txtFileName2.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(560, 224)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Overlay Effects"
        '
        'MultiVideoPlayer1
        '
        Me.MultiVideoPlayer1.Enabled = True
        Me.MultiVideoPlayer1.Location = New System.Drawing.Point(8, 224)
        Me.MultiVideoPlayer1.Name = "MultiVideoPlayer1"
        Me.MultiVideoPlayer1.OcxState = CType(resources.GetObject("MultiVideoPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MultiVideoPlayer1.Size = New System.Drawing.Size(536, 400)
        Me.MultiVideoPlayer1.TabIndex = 21
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(664, 694)
        Me.Controls.Add(Me.MultiVideoPlayer1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSTOP)
        Me.Controls.Add(Me.cmdPAUSE)
        Me.Controls.Add(Me.cmdPLAY)
        Me.Controls.Add(Me.TrackBar1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MultiVideoPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
