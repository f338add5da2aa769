''' <summary>
''' Moves the real desktop cursor and presses its buttons.
''' </summary>
Public NotInheritable Class SimulateInput
    ''' <summary>
    ''' Pixels moved per timer tick at full stick deflection.
    ''' </summary>
    Public Const MouseSpeed As Single = 10

    ''' <summary>
    ''' pt is -1..1 on each axis, as the settings timer maps the stick.
    ''' </summary>
    Public Function MoveMouse(ByVal pt As PointF) As Boolean
        Dim pos As Point = Cursor.Position
        Cursor.Position = New Point(pos.X + CInt(pt.X * MouseSpeed), pos.Y + CInt(pt.Y * MouseSpeed))
        Return True
    End Function

    Public Sub SetMouseButtonState(ByVal button As MouseButtons, ByVal state As Boolean)
        Dim flags As Integer
        Select Case button
            Case MouseButtons.Left
                flags = If(state, MOUSEEVENTF_LEFTDOWN, MOUSEEVENTF_LEFTUP)
            Case MouseButtons.Right
                flags = If(state, MOUSEEVENTF_RIGHTDOWN, MOUSEEVENTF_RIGHTUP)
            Case MouseButtons.Middle
                flags = If(state, MOUSEEVENTF_MIDDLEDOWN, MOUSEEVENTF_MIDDLEUP)
        End Select
        mouse_event(flags, 0, 0, 0, 0)
    End Sub

    Private Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Private Const MOUSEEVENTF_LEFTUP As Integer = &H4
    Private Const MOUSEEVENTF_RIGHTDOWN As Integer = &H8
    Private Const MOUSEEVENTF_RIGHTUP As Integer = &H10
    Private Const MOUSEEVENTF_MIDDLEDOWN As Integer = &H20
    Private Const MOUSEEVENTF_MIDDLEUP As Integer = &H40

    Private Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal dwData As Integer, ByVal dwExtraInfo As Integer)
End Class
