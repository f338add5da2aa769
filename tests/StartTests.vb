''' <summary>
''' Runs modMain.Main with pad Two plugged in and a timer that closes every message box and settings
''' window it sees, recording the order in which start-up shows them.
''' </summary>
Public Class StartTests
    <Fact>
    Sub StartShowsABoxPerFactoryThenTheVirtualWindowAndSettings()
        PlugPads("Two 0 0 0 0")
        Dim virtualWindowsAtEachBox As New List(Of Integer)
        Dim settingsShows As Integer = 0
        Dim virtualWindows As New List(Of frmVirtualController)
        Dim watcher As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler watcher.Tick,
            Sub()
                For Each shown As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If TypeOf shown Is frmVirtualController Then
                        If Not virtualWindows.Contains(shown) Then virtualWindows.Add(shown)
                    ElseIf TypeOf shown Is frmSettings Then
                        If shown.Visible Then settingsShows += 1 : shown.Close()
                    Else
                        ' Any other form is taken as a message box, noting how many virtual
                        ' windows existed when it appeared.
                        virtualWindowsAtEachBox.Add(virtualWindows.Count)
                        shown.Close()
                    End If
                Next
            End Sub

        modMain.Main()
        watcher.Dispose()

        ' There are two boxes: the first before any virtual window exists, the second after one
        ' does.
        Assert.Equal(New Integer() {0, 1}, virtualWindowsAtEachBox)
        Assert.Equal(1, settingsShows)
        Dim window As frmVirtualController = Assert.Single(virtualWindows)
        ' The watcher never closes virtual windows, so this one is disposed through its
        ' controller.
        window.Controller.Dispose()
    End Sub
End Class
