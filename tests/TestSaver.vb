' The real form, driven through its own protected event methods as Windows Forms drives it.
Public Class TestSaver
    Inherits WindowsScreenSaver

    Public Sub PressKey(ByVal key As Char)
        OnKeyPress(New KeyPressEventArgs(key))
    End Sub

    Public Sub ClickMouse(ByVal button As MouseButtons)
        OnMouseClick(New MouseEventArgs(button, 1, 0, 0, 0))
    End Sub

    Public Shared Sub Tick(ByVal timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    ' Left click, then jumps until the logo has room to move right and down, and reaches the right
    ' and the bottom edge on different Timer2 ticks, so that each bounce steps the colour once;
    ' then a right click.
    Public Sub StartBouncing()
        Dim toRight, toBottom As Integer
        ClickMouse(MouseButtons.Left)
        Do
            Tick(Timer1)
            toRight = Screen.PrimaryScreen.Bounds.Width - (MovingPicture.Width + 24) - MovingPicture.Left
            toBottom = Screen.PrimaryScreen.Bounds.Height - (MovingPicture.Height + 24) - MovingPicture.Top
        Loop Until toRight >= 0 AndAlso toBottom >= 0 AndAlso Math.Abs(toRight - toBottom) > 4
        ClickMouse(MouseButtons.Right)
    End Sub

    Public Function BounceUntilTheColourChanges() As Color
        Dim before = BackColor
        For i = 1 To 2000
            Tick(Timer2)
            If BackColor <> before Then Exit For
        Next
        Return BackColor
    End Function
End Class
