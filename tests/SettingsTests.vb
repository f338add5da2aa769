''' <summary>
''' Drives the settings window as a user would: it reads the controller list, picks entries, and
''' watches either the virtual window's drawn cursor or the desktop cursor move while PumpUntil runs
''' the settings timer.
''' </summary>
Public Class SettingsTests
    <Fact>
    Sub ListHoldsTheVirtualControllerThenEachConnectedPad()
        PlugPads()
        Assert.Equal(New String() {"Virtual Emulated Controller"}, ListedControllers())

        PlugPads("Three 0 0 0 0", "One 0 0 0 0")
        ' The virtual entry comes first, then pads in player order rather than file order, so
        ' index 1 is the first connected pad.
        Assert.Equal(New String() {"Virtual Emulated Controller", "Xbox 360 Controller - One", "Xbox 360 Controller - Three"}, ListedControllers())
    End Sub

    Private Function ListedControllers() As String()
        Using settings As New frmSettings()
            settings.Show()
            Return settings.comboBoxController.Items.Cast(Of String)().ToArray()
        End Using
    End Function

    <Fact>
    Sub ChosenVirtualControllerMovesItsScreenCursorAndChoosingAgainClosesIt()
        PlugPads()
        Using settings As New frmSettings()
            settings.Show()
            settings.comboBoxController.SelectedIndex = 0
            ' The window opened by the selection is the newest frmVirtualController in OpenForms.
            Dim window As frmVirtualController = Application.OpenForms.OfType(Of frmVirtualController)().Last()

            ' A drag to (100, 50) sets the left stick to (1, 0.5), right edge and vertical centre,
            ' so the cursor may move right but not down.
            DragStick(window.picLeftStick, 100, 50)
            Assert.True(PumpUntil(Function() CType(PrivateField(window, "m_mousePos"), PointF).X >= 20))
            Assert.Equal(0, CType(PrivateField(window, "m_mousePos"), PointF).Y)

            ' Clearing the selection must dispose the virtual window it opened.
            settings.comboBoxController.SelectedIndex = -1
            Assert.True(window.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub ChosenPadMovesTheDesktopCursorAndUnpluggingShowsSettingsAgain()
        PlugPads("One 1 0 0 0")
        Using settings As New frmSettings()
            settings.Show()
            Cursor.Position = New Point(100, 100)
            ' Index 1 is pad One, whose XNA stick (1, 0) is full right, so only X should grow from
            ' 100.
            settings.comboBoxController.SelectedIndex = 1

            Assert.True(PumpUntil(Function() Cursor.Position.X >= 120))
            Assert.Equal(100, Cursor.Position.Y)

            settings.Hide()
            PlugPads()
            ' Once every pad is unplugged, the timer must show the hidden settings window again.
            Assert.True(PumpUntil(Function() settings.Visible))
        End Using
    End Sub

    <Fact>
    Sub DoubleClickOnTrayIconShowsSettings()
        PlugPads()
        Using settings As New frmSettings()
            settings.Show()
            settings.Hide()
            ' A click count of 2 makes this a double click.
            Raise(settings.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Assert.True(settings.Visible)
        End Using
    End Sub
End Class
