<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WindowsScreenSaver
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WindowsScreenSaver))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.MovingPicture = New System.Windows.Forms.PictureBox
        Me.StartUpScreen = New System.Windows.Forms.PictureBox
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.MovingPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartUpScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'Timer2
        '
        Me.Timer2.Interval = 15
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(446, 495)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(129, 15)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 2
        Me.ProgressBar1.Visible = False
        '
        'Timer3
        '
        '
        'MovingPicture
        '
        Me.MovingPicture.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MovingPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MovingPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MovingPicture.Image = My.Resources.Resources.Windows_Xp_Startup_ScreenLogo
        Me.MovingPicture.Location = New System.Drawing.Point(356, 226)
        Me.MovingPicture.Name = "MovingPicture"
        Me.MovingPicture.Size = New System.Drawing.Size(250, 177)
        Me.MovingPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MovingPicture.TabIndex = 0
        Me.MovingPicture.TabStop = False
        '
        'StartUpScreen
        '
        Me.StartUpScreen.Image = CType(resources.GetObject("StartUpScreen.Image"), System.Drawing.Image)
        Me.StartUpScreen.Location = New System.Drawing.Point(192, 144)
        Me.StartUpScreen.Name = "StartUpScreen"
        Me.StartUpScreen.Size = New System.Drawing.Size(640, 480)
        Me.StartUpScreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.StartUpScreen.TabIndex = 1
        Me.StartUpScreen.TabStop = False
        Me.StartUpScreen.Tag = "1"
        Me.StartUpScreen.Visible = False
        '
        'Timer4
        '
        Me.Timer4.Interval = 250
        '
        'WindowsScreenSaver
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.MovingPicture)
        Me.Controls.Add(Me.StartUpScreen)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "WindowsScreenSaver"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.LightGray
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.MovingPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartUpScreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MovingPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents StartUpScreen As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer

End Class
