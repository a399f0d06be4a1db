' Stand-in for the XNA Framework's game pad input (Microsoft.Xna.Framework.Input) and for the
' controller itself. XNA is Windows-only and these machines have no pad: GamePad.GetState reads
' the first pad from pad.txt in the current folder on each call, one Name=value a line:
' LeftX, LeftY, RightX, RightY (-1 to 1, up is positive), LeftTrigger, RightTrigger (0 to 1),
' A, B, X, Y (1 is pressed). A name left out is 0. No file: the pad is not connected.

Imports System.Globalization
Imports System.IO

Namespace Microsoft.Xna.Framework

    Public Enum PlayerIndex
        One
        Two
        Three
        Four
    End Enum

    Public Structure Vector2
        Public X As Single
        Public Y As Single
    End Structure

End Namespace

Namespace Microsoft.Xna.Framework.Input

    Public Enum ButtonState
        Released
        Pressed
    End Enum

    Public Structure GamePadThumbSticks
        Public Left As Vector2
        Public Right As Vector2
    End Structure

    Public Structure GamePadTriggers
        Public Left As Single
        Public Right As Single
    End Structure

    Public Structure GamePadButtons
        Public A As ButtonState
        Public B As ButtonState
        Public X As ButtonState
        Public Y As ButtonState
    End Structure

    Public Structure GamePadState
        Public IsConnected As Boolean
        Public ThumbSticks As GamePadThumbSticks
        Public Triggers As GamePadTriggers
        Public Buttons As GamePadButtons
    End Structure

    Public Class GamePad

        Public Shared Function GetState(ByVal playerIndex As PlayerIndex) As GamePadState
            Dim state As New GamePadState
            If Not File.Exists("pad.txt") Then Return state

            Dim values As New Dictionary(Of String, Single)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In File.ReadAllLines("pad.txt")
                Dim parts() As String = line.Split("="c)
                If parts.Length = 2 Then
                    values(parts(0).Trim()) = Single.Parse(parts(1).Trim(), CultureInfo.InvariantCulture)
                End If
            Next

            Dim read = Function(name As String) If(values.ContainsKey(name), values(name), 0.0F)
            Dim button = Function(name As String) If(read(name) = 1, ButtonState.Pressed, ButtonState.Released)
            state.IsConnected = True
            state.ThumbSticks.Left = New Vector2 With {.X = read("LeftX"), .Y = read("LeftY")}
            state.ThumbSticks.Right = New Vector2 With {.X = read("RightX"), .Y = read("RightY")}
            state.Triggers.Left = read("LeftTrigger")
            state.Triggers.Right = read("RightTrigger")
            state.Buttons.A = button("A")
            state.Buttons.B = button("B")
            state.Buttons.X = button("X")
            state.Buttons.Y = button("Y")
            Return state
        End Function

    End Class

End Namespace
