Imports Microsoft.Xna.Framework.Input

Public Class clPadStatus

    ''' <summary>
    ''' Reads the pad and gives the command code of the table in frmMain.vb, the left stick, and
    ''' the arm values (right stick X and Y, right trigger less left trigger) as bytes 0 to 255.
    ''' </summary>
    Public Shared Sub getcmd(ByRef status As Single, ByRef Lx As Single, ByRef Ly As Single, _
                             ByRef arm_dx As Single, ByRef arm_dy As Single, ByRef arm_dz As Single)
        Dim pad As GamePadState = GamePad.GetState(0)
        Dim left = pad.ThumbSticks.Left
        Dim right = pad.ThumbSticks.Right

        Lx = left.X
        Ly = left.Y
        arm_dx = Math.Round((right.X + 1) * 127.5)
        arm_dy = Math.Round((right.Y + 1) * 127.5)
        arm_dz = Math.Round((pad.Triggers.Right - pad.Triggers.Left + 1) * 127.5)

        If left.X < -0.5 Then
            status = 9
        ElseIf left.X > 0.5 Then
            status = 10
        ElseIf left.Y > 0.5 Then
            status = 11
        ElseIf left.Y < -0.5 Then
            status = 12
        ElseIf pad.Buttons.B = ButtonState.Pressed Then
            status = 99
        ElseIf right.X < -0.5 Then
            status = 23
        ElseIf right.X > 0.5 Then
            status = 24
        ElseIf right.Y > 0.5 Then
            status = 25
        ElseIf right.Y < -0.5 Then
            status = 26
        ElseIf pad.Buttons.A = ButtonState.Pressed Then
            status = 3
        ElseIf pad.Buttons.X = ButtonState.Pressed Then
            status = 2
        ElseIf pad.Buttons.Y = ButtonState.Pressed Then
            status = 7
        Else
            status = 0
        End If
    End Sub

End Class
