''' <summary>
''' Checks the virtual controller window directly: mouse drags in a stick box set that stick to the
''' box coordinates over 100, clamped to 0..1, and VirtualControlOutput moves and colours the cursor
''' drawn on the virtual screen.
''' </summary>
Public Class VirtualControllerTests
    <Fact>
    Sub DragInStickBoxSetsThatStickClampedAndDisposeClosesTheWindow()
        Dim window As New frmVirtualController()
        window.Show()
        Dim controller As IController = window.Controller

        ' (150, -20) clamps to (1, 0), each axis held to 0..1, and leaves the other stick alone.
        DragStick(window.picLeftStick, 150, -20)
        Assert.Equal(New PointF(1, 0), controller.GetLeftStickPos())
        Assert.Equal(New PointF(0, 0), controller.GetRightStickPos())

        ' A move with no button held leaves the stick where it was.
        Raise(window.picRightStick, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 30, 40, 0))
        Assert.Equal(New PointF(0, 0), controller.GetRightStickPos())
        Raise(window.picRightStick, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 30, 40, 0))
        Assert.Equal(New PointF(0.3, 0.4), controller.GetRightStickPos())

        controller.Dispose()
        Assert.True(window.IsDisposed)
    End Sub

    <Fact>
    Sub OutputMovesTheDrawnCursorInsideTheScreenInButtonColours()
        Dim output As New VirtualControlOutput()
        ' Before Parent is set, MoveMouse returns False.
        Assert.False(output.MoveMouse(New PointF(1, 1)))

        Dim window As New frmVirtualController()
        window.Show()
        output.Parent = window
        ' (-1, -1) leaves the cursor at the top-left corner (0, 0), and (1, 0.5) then adds 10 and
        ' 5 pixels.
        Assert.True(output.MoveMouse(New PointF(-1, -1)))
        Assert.Equal(New PointF(0, 0), PrivateField(window, "m_mousePos"))
        Assert.True(output.MoveMouse(New PointF(1, 0.5)))
        Assert.Equal(New PointF(10, 5), PrivateField(window, "m_mousePos"))

        ' Cursor colour follows the buttons held: none gives WhiteSmoke, left gives Green, left
        ' and right give Yellow, right alone gives Red.
        Assert.Equal(Color.WhiteSmoke.ToArgb(), CursorColour(window))
        output.SetMouseButtonState(MouseButtons.Left, True)
        Assert.Equal(Color.Green.ToArgb(), CursorColour(window))
        output.SetMouseButtonState(MouseButtons.Right, True)
        Assert.Equal(Color.Yellow.ToArgb(), CursorColour(window))
        output.SetMouseButtonState(MouseButtons.Left, False)
        Assert.Equal(Color.Red.ToArgb(), CursorColour(window))
        window.Controller.Dispose()
    End Sub

    Private Function CursorColour(ByVal window As frmVirtualController) As Integer
        Using screen As New Bitmap(window.picVirtualScreen.Width, window.picVirtualScreen.Height), g As Graphics = Graphics.FromImage(screen)
            Raise(window.picVirtualScreen, "OnPaint", New PaintEventArgs(g, New Rectangle(Point.Empty, screen.Size)))
            ' The cursor was last moved to (10, 5), so that pixel carries its colour.
            Return screen.GetPixel(10, 5).ToArgb()
        End Using
    End Function
End Class
