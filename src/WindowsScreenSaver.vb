''' <summary>
''' Shows one picture on the form and moves it in one of two modes. Timer1 jumps it to a random spot
''' on the primary screen on each tick, while Timer2 slides it diagonally and bounces it off the
''' edges. Mouse clicks switch between the modes and cycle through three resource images, and keys
''' change the timer speeds, background effects or transparency, or quit. The fields PicX/PicY,
''' MaxX/MaxY and Picture carry state between the handlers, and a new position or image shows only
''' once DrawPic runs. Space plays a staged startup sequence driven by Timer3 and the Tag of
''' StartUpScreen.
''' </summary>
Public Class WindowsScreenSaver
    Dim Random As New Random
    Dim MaxX As Integer
    Dim MaxY As Integer
    ''' <summary>
    ''' Margin in pixels kept between the picture and each screen edge; both bounds subtract it, so
    ''' PicX normally stays between MinXY and MaxX.
    ''' </summary>
    Dim MinXY As Integer = 12
    ''' <summary>
    ''' Index 1 to 3 into the images chosen in ChangePicture; it is 0 before any click, and again
    ''' after a first click that is a right click, in which case ChangePicture keeps the current
    ''' image.
    ''' </summary>
    Dim PictureNum As Integer = 0
    Dim Picture As Image
    ''' <summary>
    ''' Current horizontal and vertical bounce directions; True means moving right or down.
    ''' </summary>
    Dim RightLeft As Boolean = True
    Dim UpDown As Boolean = True
    Dim PicX As Integer
    Dim PicY As Integer
    Dim HowFar As Integer = 2
    ''' <summary>
    ''' Records which mode the last click chose, so a click that switches mode can undo one step of
    ''' the picture cycle.
    ''' </summary>
    Dim LeftMouseClick As Boolean = True
    ''' <summary>
    ''' Gates ChangeBackGroundColor, so edge bounces change the colour only after "0" is pressed.
    ''' </summary>
    Dim ZeroPushed As Boolean = False

    ''' <summary>
    ''' Shows the startup logo at a random position, then starts jump mode at one jump per second.
    ''' </summary>
    Private Sub WindowsScreenSaver_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Picture = My.Resources.Windows_Xp_Startup_ScreenLogo
        DrawConfinedPic()
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DrawConfinedPic()
    End Sub

    ''' <summary>
    ''' Digits 1 to 9 set both timer speeds together, from fastest (100 ms jumps, 5 ms bounce steps)
    ''' to slowest (10000 ms, 45 ms); any key not listed ends the whole application through End.
    ''' </summary>
    Private Sub WindowsScreenSaver_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = "1" Then
            Timer1.Interval = 100
            Timer2.Interval = 5
        ElseIf e.KeyChar = "2" Then
            Timer1.Interval = 250
            Timer2.Interval = 10
        ElseIf e.KeyChar = "3" Then
            Timer1.Interval = 500
            Timer2.Interval = 15
        ElseIf e.KeyChar = "4" Then
            Timer1.Interval = 750
            Timer2.Interval = 20
        ElseIf e.KeyChar = "5" Then
            Timer1.Interval = 1000
            Timer2.Interval = 25
        ElseIf e.KeyChar = "6" Then
            Timer1.Interval = 2500
            Timer2.Interval = 30
        ElseIf e.KeyChar = "7" Then
            Timer1.Interval = 5000
            Timer2.Interval = 35
        ElseIf e.KeyChar = "8" Then
            Timer1.Interval = 7500
            Timer2.Interval = 40
        ElseIf e.KeyChar = "9" Then
            Timer1.Interval = 10000
            Timer2.Interval = 45
        ElseIf e.KeyChar = "0" Then
            ZeroPushed = True
        ElseIf e.KeyChar = "`" Then
            ZeroPushed = False
            Me.BackColor = Color.Black
        ElseIf e.KeyChar = "-" Then
            Me.TransparencyKey = Color.Black
        ElseIf e.KeyChar = "=" Then
            Me.TransparencyKey = Color.Gray
        ElseIf e.KeyChar = " " Then
            StartUpScreen.Visible = True
            MovingPicture.Visible = False
            ProgressBar1.Visible = True
            Timer3.Enabled = True
        ElseIf e.KeyChar = "q" Then
            Timer4.Enabled = True
        Else
            End
        End If
    End Sub


    ''' <summary>
    ''' Left click enters jump mode and right click bounce mode. Example: with PictureNum = 2 in
    ''' jump mode, a right click lowers it to 1 and ChangePictureNum raises it back to 2, so the
    ''' image stays the same; a second right click gives 3. The new image appears at the next
    ''' DrawPic.
    ''' </summary>
    Private Sub WindowsScreenSaver_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = MouseButtons.Left Then
            ZeroPushed = False
            Me.BackColor = Color.Black
            Timer2.Enabled = False
            Timer1.Enabled = True
            If LeftMouseClick = False Then
                PictureNum -= 1
                LeftMouseClick = True
            End If
            ChangePictureNum()
        ElseIf e.Button = MouseButtons.Right Then
            Timer1.Enabled = False
            Timer2.Enabled = True
            If LeftMouseClick = True Then
                PictureNum -= 1
                LeftMouseClick = False
            End If
            ChangePictureNum()
        End If
        ChangePicture()
    End Sub

    ''' <summary>
    ''' Each tick moves the picture HowFar pixels on both axes. The edge test is inclusive, so it
    ''' can overshoot by up to HowFar: with MaxX - MinXY = 500 and PicX = 500, PicX becomes 502, and
    ''' the next tick only reverses direction and changes the colour, without moving on that axis.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        If RightLeft = True Then
            If PicX <= MaxX - MinXY Then
                PicX = PicX + HowFar
            ElseIf PicX >= MaxX - MinXY Then
                RightLeft = False
                ChangeBackGroundColor()

            End If
        ElseIf RightLeft = False Then
            If PicX >= MinXY Then
                PicX = PicX - HowFar
            ElseIf PicX <= MinXY Then
                RightLeft = True
                ChangeBackGroundColor()
            End If
        End If
        If UpDown = True Then
            If PicY <= MaxY - MinXY Then
                PicY = PicY + HowFar
            ElseIf PicY >= MaxY - MinXY Then
                UpDown = False
                ChangeBackGroundColor()
            End If

        ElseIf UpDown = False Then
            If PicY >= MinXY Then
                PicY = PicY - HowFar
            ElseIf PicY <= MinXY Then
                UpDown = True
                ChangeBackGroundColor()
            End If
        End If
        DrawPic()
    End Sub

    ''' <summary>
    ''' Random.Next excludes its upper bound. With a 1024-wide screen and a 200-wide picture, MaxX
    ''' is 812 and PicX falls between 12 and 811. A picture wider than the screen minus 24 pixels
    ''' makes Random.Next throw.
    ''' </summary>
    Private Sub DrawConfinedPic()
        MovingPicture.Image = Picture
        MaxX = Screen.PrimaryScreen.Bounds.Width - (MovingPicture.Size.Width + MinXY)
        MaxY = Screen.PrimaryScreen.Bounds.Height - (MovingPicture.Size.Height + MinXY)
        PicX = Random.Next(MinXY, MaxX)
        PicY = Random.Next(MinXY, MaxY)
        DrawPic()
    End Sub

    ''' <summary>
    ''' Recomputes the bounds from the picture box's current size before placing it, so the bounce
    ''' limits follow the size the box has now.
    ''' </summary>
    Private Sub DrawPic()
        MovingPicture.Image = Picture
        MaxX = Screen.PrimaryScreen.Bounds.Width - (MovingPicture.Size.Width + MinXY)
        MaxY = Screen.PrimaryScreen.Bounds.Height - (MovingPicture.Size.Height + MinXY)
        MovingPicture.Location = New Point(PicX, PicY)
    End Sub

    ''' <summary>
    ''' Cycles 1, 2, 3, 1; any value below 3, including 0 or -1, is simply increased by one.
    ''' </summary>
    Private Sub ChangePictureNum()
        If PictureNum < 3 Then
            PictureNum = PictureNum + 1
        ElseIf PictureNum >= 3 Then
            PictureNum = 1
        End If
    End Sub

    Private Sub ChangePicture()
        If PictureNum = 1 Then
            Picture = My.Resources.Dorririo
        ElseIf PictureNum = 2 Then
            Picture = My.Resources.DrameTo
        ElseIf PictureNum = 3 Then
            Picture = My.Resources.Windows_Xp_Startup_ScreenLogo
        End If
    End Sub

    ''' <summary>
    ''' Steps the background through red, orange, yellow, green, blue and indigo, then back to red;
    ''' any colour outside that cycle resets to black.
    ''' </summary>
    Private Sub ChangeBackGroundColor()
        If ZeroPushed = True Then
            If BackColor = Color.Black Then
                BackColor = Color.Red
            ElseIf BackColor = Color.Indigo Then
                BackColor = Color.Red
            ElseIf BackColor = Color.Red Then
                BackColor = Color.Orange
            ElseIf BackColor = Color.Orange Then
                BackColor = Color.Yellow
            ElseIf BackColor = Color.Yellow Then
                BackColor = Color.Green
            ElseIf BackColor = Color.Green Then
                BackColor = Color.Blue
            ElseIf BackColor = Color.Blue Then
                BackColor = Color.Indigo
            Else
                BackColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the progress bar by one step per tick until it passes 99. After that, each tick runs
    ''' one stage chosen by StartUpScreen.Tag and then advances the Tag, and the Interval set in a
    ''' stage is the delay before the next stage.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If ProgressBar1.Value <= 99 Then
            ProgressBar1.Increment(1)
        ElseIf ProgressBar1.Value >= 99 Then
            ProgressBar1.Visible = False
            If StartUpScreen.Tag = 1 Then
                StartUpScreen.Visible = False
                Timer3.Interval = 1000
            ElseIf StartUpScreen.Tag = 2 Then
                StartUpScreen.Visible = True
                Timer3.Interval = 5000
                StartUpScreen.Image = My.Resources.Windows_Xp_Startup_Screen2
                StartUpScreen.Location = New Point(0, 0)
            ElseIf StartUpScreen.Tag = 3 Then
                StartUpScreen.Visible = False
                Timer3.Interval = 1000
            ElseIf StartUpScreen.Tag = 4 Then
                StartUpScreen.Visible = True
                Timer3.Interval = 6000
                StartUpScreen.Image = My.Resources.Windows_Xp_Startup_Screen3
                StartUpScreen.Location = New Point(0, 0)
            ElseIf StartUpScreen.Tag = 5 Then
                StartUpScreen.Visible = False
                Timer3.Interval = 2000
            ElseIf StartUpScreen.Tag = 6 Then
                MovingPicture.Visible = True
                Timer3.Enabled = False
                Timer3.Interval = 100
                ProgressBar1.Value = 0
                StartUpScreen.Image = My.Resources.Windows_Xp_Startup_Screen
                StartUpScreen.Location = New Point(192, 144)
                StartUpScreen.Tag = 0
            End If
            StartUpScreen.Tag += 1
        End If
        ProgressBar1.Update()
    End Sub

    ''' <summary>
    ''' Same cycle as ChangeBackGroundColor but without the ZeroPushed gate, and a colour outside
    ''' the cycle is left unchanged.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If Me.BackColor = Color.Black Then
            Me.BackColor = Color.Red
        ElseIf Me.BackColor = Color.Indigo Then
            Me.BackColor = Color.Red
        ElseIf Me.BackColor = Color.Red Then
            Me.BackColor = Color.Orange
        ElseIf Me.BackColor = Color.Orange Then
            Me.BackColor = Color.Yellow
        ElseIf Me.BackColor = Color.Yellow Then
            Me.BackColor = Color.Green
        ElseIf Me.BackColor = Color.Green Then
            Me.BackColor = Color.Blue
        ElseIf Me.BackColor = Color.Blue Then
            Me.BackColor = Color.Indigo
        End If
    End Sub
End Class
