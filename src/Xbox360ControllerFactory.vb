' Represents one gamepad slot. The factory keeps its PlayerIndex, gives the slot a name for the
' selection list, and creates an Xbox360Controller bound to that same index.
Imports Microsoft.Xna.Framework

Public Class Xbox360ControllerFactory
    Implements IControllerFactory

    Public Sub New(ByVal controllerIndex As PlayerIndex)
        m_index = controllerIndex
    End Sub

    ''' <summary>
    ''' Each call returns a new controller object, and all of them read the same pad.
    ''' </summary>
    Public Function CreateController() As IController Implements IControllerFactory.CreateController
        Return New Xbox360Controller(m_index)
    End Function

    Public ReadOnly Property Description() As String Implements IControllerFactory.Description
        Get
            Select Case m_index
                Case PlayerIndex.One
                    Return "Xbox 360 Controller - One"
                Case PlayerIndex.Two
                    Return "Xbox 360 Controller - Two"
                Case PlayerIndex.Three
                    Return "Xbox 360 Controller - Three"
                Case PlayerIndex.Four
                    Return "Xbox 360 Controller - Four"
            End Select
            ' Reached only for a PlayerIndex value outside One to Four.
            Return Nothing
        End Get
    End Property

#Region " Upcalls  "
    Private m_index As PlayerIndex
#End Region

End Class
