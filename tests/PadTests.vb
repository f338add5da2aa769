''' <summary>
''' Checks that a plugged pad's XNA stick axes, -1..1 with Y up, come back as 0..1 positions with Y
''' flipped.
''' </summary>
Public Class PadTests
    <Fact>
    Sub SticksMapFromXnaRangeToControllerPositions()
        PlugPads("One 1 -1 0 0.5")
        Dim pad As IController = New Xbox360ControllerFactory(PlayerIndex.One).CreateController()
        Assert.Equal(New PointF(1, 1), pad.GetLeftStickPos())
        Assert.Equal(New PointF(0.5, 0.25), pad.GetRightStickPos())
    End Sub
End Class
