' Sends output to the real desktop. Keystrokes go through Windows Forms SendKeys. Pointer moves
' and button states are passed to one SimulateInput instance, which the constructor creates and
' the object keeps for its whole lifetime.
Imports System.Windows.Forms
Imports System.Drawing

Public NotInheritable Class StandardControlOutput
    Implements IControlOutput
    Public Sub New()
        m_simInput = New SimulateInput()
    End Sub

    Public Sub TypeString(ByVal k As String) Implements IControlOutput.TypeString
        SendKeys.Send(k)
    End Sub

    Public Sub SetMouseButtonState(ByVal button As System.Windows.Forms.MouseButtons, ByVal state As Boolean) Implements IControlOutput.SetMouseButtonState
        m_simInput.SetMouseButtonState(button, state)
    End Sub

    Public Function MoveMouse(ByVal pt As PointF) As Boolean Implements IControlOutput.MoveMouse
        Return m_simInput.MoveMouse(pt)
    End Function

    Private m_simInput As SimulateInput

End Class
