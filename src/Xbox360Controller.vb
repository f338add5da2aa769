Imports System.Drawing
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Input

''' <summary>
''' Reads the XNA gamepad at the player index given on construction.
''' </summary>
Public NotInheritable Class Xbox360Controller
    Implements IController
    Sub New(ByVal controllerIndex As PlayerIndex)
        m_index = controllerIndex
    End Sub
    Public Function GetLeftStickPos() As PointF Implements IController.GetLeftStickPos
        Return ToStickPos(GamePad.GetState(m_index).ThumbSticks.Left)
    End Function

    Public Function GetRightStickPos() As PointF Implements IController.GetRightStickPos
        Return ToStickPos(GamePad.GetState(m_index).ThumbSticks.Right)
    End Function

    ''' <summary>
    ''' XNA's sticks are -1..1 with Y up; controller positions are 0..1 with Y down.
    ''' </summary>
    Private Shared Function ToStickPos(ByVal stick As Vector2) As PointF
        Return New PointF((stick.X + 1) / 2, (1 - stick.Y) / 2)
    End Function

    ''' <summary>
    ''' Polled on every call, so unplugging shows up on the next check. The settings timer relies on
    ''' this to detect a disconnect.
    ''' </summary>
    Public Function IsConnected() As Boolean Implements IController.IsConnected
        Return GamePad.GetState(m_index).IsConnected
    End Function

    Private m_index As PlayerIndex
#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Nothing is released here; only the disposed flag is kept.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IController.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
