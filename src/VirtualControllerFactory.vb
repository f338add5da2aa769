''' <summary>
''' Opens a new virtual controller window on each request and returns the controller that window
''' owns, so disposing the controller closes the window.
''' </summary>
Public Class VirtualControllerFactory
    Implements IControllerFactory
    Public Function CreateController() As IController Implements IControllerFactory.CreateController
        Dim form As New frmVirtualController()
        form.Show()
        Return form.Controller
    End Function

    Public ReadOnly Property Description() As String Implements IControllerFactory.Description
        Get
            Return "Virtual Emulated Controller"
        End Get
    End Property
End Class
