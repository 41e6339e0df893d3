''' <summary>
''' Checks the screen saver form by driving a TestSaver through clicks, key presses and timer ticks,
''' then asserting on its controls, timers and colours. xUnit builds a new instance for each test,
''' so each test starts from a freshly shown form, and disposes it afterwards. No state carries over
''' between tests. Pictures are compared by Shows rather than by reference. The last test instead
''' runs the built program as a separate process under mono and sends real input with xdotool, then
''' checks its exit.
''' </summary>
Public Class WindowsScreenSaverTests
    Implements IDisposable

    Private ReadOnly Saver As New TestSaver()

    Public Sub New()
        Saver.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Saver.Dispose()
    End Sub

    ''' <summary>
    ''' Two bitmaps count as the same picture when their sizes and top-left pixels match, so
    ''' different pictures that share both would pass. The CType throws if the box holds no Bitmap,
    ''' and a box with no image makes the Size call throw.
    ''' </summary>
    Private Shared Function Shows(ByVal box As PictureBox, ByVal picture As Bitmap) As Boolean
        Dim shown = CType(box.Image, Bitmap)
        Return shown.Size = picture.Size AndAlso shown.GetPixel(0, 0) = picture.GetPixel(0, 0)
    End Function

    <Fact>
    Public Sub StartShowsTheLogoJumpingInsideTheScreenOnceASecond()
        Assert.True(Saver.MovingPicture.Visible)
        Assert.True(Shows(Saver.MovingPicture, Pictures.Windows_Xp_Startup_ScreenLogo))
        Assert.True(Saver.Timer1.Enabled)
        Assert.Equal(1000, Saver.Timer1.Interval)
        Dim before = Saver.MovingPicture.Location
        TestSaver.Tick(Saver.Timer1)
        ' Only the move and containment are checked, since the target location is not fixed by the
        ' test.
        Assert.NotEqual(before, Saver.MovingPicture.Location)
        Assert.True(Screen.PrimaryScreen.Bounds.Contains(Saver.MovingPicture.Bounds))
    End Sub

    <Fact>
    Public Sub LeftClicksJumpOnBlackThroughThreePicturesShownOnTheNextTick()
        ' The third click brings back the starting logo, so three left clicks cycle the pictures.
        For Each picture In {Pictures.Dorririo, Pictures.DrameTo, Pictures.Windows_Xp_Startup_ScreenLogo}
            Saver.ClickMouse(MouseButtons.Left)
            Assert.Equal(Color.Black, Saver.BackColor)
            Assert.True(Saver.Timer1.Enabled)
            Assert.False(Saver.Timer2.Enabled)
            ' The click itself does not swap the image; the swap happens on the following Timer1
            ' tick.
            Assert.False(Shows(Saver.MovingPicture, picture))
            TestSaver.Tick(Saver.Timer1)
            Assert.True(Shows(Saver.MovingPicture, picture))
        Next
    End Sub

    <Fact>
    Public Sub RightClickBouncesTheSamePictureTwoPixelsATick()
        ' The helper leaves room to the right and below, so the next tick can move freely by
        ' exactly two pixels each way.
        Saver.StartBouncing()
        Assert.False(Saver.Timer1.Enabled)
        Assert.True(Saver.Timer2.Enabled)
        Dim before = Saver.MovingPicture.Location
        TestSaver.Tick(Saver.Timer2)
        Assert.Equal(New Point(before.X + 2, before.Y + 2), Saver.MovingPicture.Location)
        ' After one left click the logo has become Dorririo, and right-clicking keeps that picture
        ' rather than changing it.
        Assert.True(Shows(Saver.MovingPicture, Pictures.Dorririo))
    End Sub

    <Fact>
    Public Sub DigitsSetTheJumpAndBounceIntervals()
        ' Digit d sets Timer1 to jumps(d - 1) and Timer2 to 5 * d ms; for example, "3" gives 500
        ' and 15.
        Dim jumps = {100, 250, 500, 750, 1000, 2500, 5000, 7500, 10000}
        For digit = 1 To 9
            Saver.PressKey(CChar(CStr(digit)))
            Assert.Equal(jumps(digit - 1), Saver.Timer1.Interval)
            Assert.Equal(5 * digit, Saver.Timer2.Interval)
        Next
    End Sub

    <Fact>
    Public Sub ZeroStepsTheBackgroundOnBouncesUntilBacktick()
        Saver.StartBouncing()
        Saver.PressKey("0"c)
        ' Each call returns the first new colour within 2000 ticks, so one bounce steps Red, the
        ' next Orange.
        Assert.Equal(Color.Red, Saver.BounceUntilTheColourChanges())
        Assert.Equal(Color.Orange, Saver.BounceUntilTheColourChanges())
        Saver.PressKey("`"c)
        Assert.Equal(Color.Black, Saver.BackColor)
        ' After the backtick no bounce changes the colour, so the helper runs all 2000 ticks and
        ' returns Black unchanged.
        Assert.Equal(Color.Black, Saver.BounceUntilTheColourChanges())
    End Sub

    <Fact>
    Public Sub MinusAndEqualsSetTheTransparencyKey()
        Saver.PressKey("-"c)
        Assert.Equal(Color.Black, Saver.TransparencyKey)
        Saver.PressKey("="c)
        Assert.Equal(Color.Gray, Saver.TransparencyKey)
    End Sub

    <Fact>
    Public Sub QCyclesTheBackgroundThroughTheRainbowFromBlackOnly()
        Saver.PressKey("q"c)
        Assert.True(Saver.Timer4.Enabled)
        TestSaver.Tick(Saver.Timer4)
        ' Before the background is Black, a tick leaves it at SystemColors.ControlText instead of
        ' starting the rainbow.
        Assert.Equal(SystemColors.ControlText, Saver.BackColor)
        Saver.ClickMouse(MouseButtons.Left)
        ' From Black, each tick steps one colour, and after Indigo it wraps back to Red.
        For Each colour In {Color.Red, Color.Orange, Color.Yellow, Color.Green, Color.Blue, Color.Indigo, Color.Red}
            TestSaver.Tick(Saver.Timer4)
            Assert.Equal(colour, Saver.BackColor)
        Next
    End Sub

    <Fact>
    Public Sub SpacePlaysTheStartUpSequenceAtTheSameSpeedTwice()
        Saver.PressKey(" "c)
        Assert.True(Saver.StartUpScreen.Visible)
        Assert.True(Saver.ProgressBar1.Visible)
        Assert.False(Saver.MovingPicture.Visible)
        Assert.Equal(100, Saver.Timer3.Interval)
        ' One hundred ticks fill the progress bar from 0 to 100, one step per tick.
        For i = 1 To 100
            TestSaver.Tick(Saver.Timer3)
        Next
        Assert.Equal(100, Saver.ProgressBar1.Value)
        ' Each later tick moves one stage on; Nothing means the start-up screen is hidden for that
        ' stage.
        Dim screens = {Nothing, Pictures.Windows_Xp_Startup_Screen2, Nothing, Pictures.Windows_Xp_Startup_Screen3, Nothing}
        Dim intervals = {1000, 5000, 1000, 6000, 2000}
        For stage = 0 To 4
            TestSaver.Tick(Saver.Timer3)
            Assert.False(Saver.ProgressBar1.Visible)
            Assert.Equal(screens(stage) IsNot Nothing, Saver.StartUpScreen.Visible)
            If screens(stage) IsNot Nothing Then Assert.True(Shows(Saver.StartUpScreen, screens(stage)))
            Assert.Equal(intervals(stage), Saver.Timer3.Interval)
        Next
        ' The closing tick resets the bar and the first screen, so the second press replays from
        ' the start.
        TestSaver.Tick(Saver.Timer3)
        Assert.True(Saver.MovingPicture.Visible)
        Assert.False(Saver.Timer3.Enabled)
        Assert.Equal(0, Saver.ProgressBar1.Value)
        Assert.True(Shows(Saver.StartUpScreen, Pictures.Windows_Xp_Startup_Screen))
        Assert.Equal(New Point(192, 144), Saver.StartUpScreen.Location)

        Saver.PressKey(" "c)
        Assert.True(Saver.Timer3.Enabled)
        Assert.Equal(100, Saver.Timer3.Interval)
        TestSaver.Tick(Saver.Timer3)
        Assert.Equal(1, Saver.ProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub AnyOtherKeyEndsTheProgram()
        Using program = Process.Start("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe") & """")
            ' The window takes a moment to open; until then the click and the key reach nothing.
            For attempt = 1 To 30
                ' Moves to the point (512, 384), clicks, pauses 0.2 s and types x; each attempt
                ' then waits one second for the exit.
                Process.Start("xdotool", "mousemove 512 384 click 1 sleep 0.2 key x").WaitForExit()
                If program.WaitForExit(1000) Then Exit For
            Next
            If Not program.HasExited Then program.Kill()
            Assert.True(program.HasExited)
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub
End Class
