' Defines the contracts between parts. A factory names and creates a controller, and a controller
' reports two stick positions and whether it is connected. An output device applies pointer moves,
' typed text and mouse button states.
Imports System.Drawing

Public Interface IControllerFactory
    Function CreateController() As IController
    ReadOnly Property Description() As String
End Interface

Public Interface IController
    Inherits IDisposable
    Function GetLeftStickPos() As PointF
    Function GetRightStickPos() As PointF
    Function IsConnected() As Boolean
End Interface

Public Interface IControlOutput
    Function MoveMouse(ByVal pt As PointF) As Boolean
    Sub TypeString(ByVal k As String)
    Sub SetMouseButtonState(ByVal button As MouseButtons, ByVal state As Boolean)
End Interface
