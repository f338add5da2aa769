''' <summary>
''' Plugs pads into the XNA stand-in and drives the windows as a user and the message loop would.
''' </summary>
Module TestSupport
    Private ReadOnly padsFile As String = Path.Combine(Path.GetTempPath(), "xna-gamepads-tests.txt")

    ''' <summary>
    ''' Each line is "Player leftX leftY rightX rightY"; no lines unplugs every pad.
    ''' </summary>
    Sub PlugPads(ParamArray lines As String())
        File.WriteAllLines(padsFile, lines)
        Environment.SetEnvironmentVariable("XNA_GAMEPADS", padsFile)
    End Sub

    ''' <summary>
    ''' Calls a non-public On... method, so the event goes through the handlers the program wired.
    ''' </summary>
    Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Function PrivateField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>
    ''' Runs the message loop, and so the settings timer, until done holds or two seconds pass.
    ''' </summary>
    Function PumpUntil(ByVal done As Func(Of Boolean)) As Boolean
        Dim limit As Date = Date.Now.AddSeconds(2)
        While Not done() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

    Sub DragStick(ByVal stickBox As PictureBox, ByVal x As Integer, ByVal y As Integer)
        Raise(stickBox, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x, y, 0))
    End Sub
End Module
