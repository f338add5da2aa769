' Stand-in for XNA's Microsoft.Xna.Framework assembly, which is not to be had here, and for the
' Xbox 360 pad it reads. Only the members that the program calls are here. The pads are read from
' the plain text file named by the environment variable XNA_GAMEPADS, afresh on every GetState
' call. A line such as "One 0.5 -1 0 0" means player One is connected with its left stick at
' (0.5, -1) and its right stick at (0, 0), each axis -1..1 with Y up. A player with no line, or no
' variable or file, is not connected.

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

        Public Sub New(ByVal x As Single, ByVal y As Single)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure
End Namespace

Namespace Microsoft.Xna.Framework.Input
    Public Structure GamePadThumbSticks
        Public Left As Vector2
        Public Right As Vector2
    End Structure

    Public Structure GamePadState
        Public IsConnected As Boolean
        Public ThumbSticks As GamePadThumbSticks
    End Structure

    Public NotInheritable Class GamePad
        Private Sub New()
        End Sub

        Public Shared Function GetState(ByVal playerIndex As PlayerIndex) As GamePadState
            Dim state As New GamePadState()
            Dim path As String = Environment.GetEnvironmentVariable("XNA_GAMEPADS")
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return state

            For Each line As String In File.ReadAllLines(path)
                Dim parts As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If parts.Length = 5 AndAlso parts(0) = playerIndex.ToString() Then
                    state.IsConnected = True
                    state.ThumbSticks.Left = New Vector2(Axis(parts(1)), Axis(parts(2)))
                    state.ThumbSticks.Right = New Vector2(Axis(parts(3)), Axis(parts(4)))
                End If
            Next
            Return state
        End Function

        Private Shared Function Axis(ByVal text As String) As Single
            Return Single.Parse(text, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
