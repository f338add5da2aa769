' Holds the stick positions of the on-screen virtual controller, which its owning form writes
' through the setters while the user drags. It always reports itself as connected. Disposing it
' hides, closes and disposes that form, so the window lives only as long as the controller.
Imports System.Drawing

Public NotInheritable Class VirtualController
    Implements IController
    Public Sub New(ByVal parent As Form)
        m_parent = parent
    End Sub

    Public Function GetLeftStickPos() As PointF Implements IController.GetLeftStickPos
        Return m_leftStickPos
    End Function

    Public Function GetRightStickPos() As PointF Implements IController.GetRightStickPos
        Return m_rightStickPos
    End Function

    Public Sub SetLeftStickPos(ByVal pos As PointF)
        m_leftStickPos = pos
    End Sub

    Public Sub SetRightStickPos(ByVal pos As PointF)
        m_rightStickPos = pos
    End Sub

    Public Function IsConnected() As Boolean Implements IController.IsConnected
        Return True
    End Function

#Region "   Upcalls"
    ''' <summary>
    ''' Each axis is a fraction from 0 to 1, with Y growing downward, matching the clamped values
    ''' the form stores.
    ''' </summary>
    Private m_leftStickPos As PointF
    Private m_rightStickPos As PointF
    Private m_parent As Form
#End Region

#Region "IController Support"

    Public ReadOnly Property Parent() As frmVirtualController
        Get
            ' Throws InvalidCastException if the constructor received a form that is not a
            ' frmVirtualController, and returns Nothing once disposal has cleared the reference.
            Return CType(m_parent, frmVirtualController)
        End Get
    End Property
#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If m_parent IsNot Nothing Then
                    ' Errors during form teardown are swallowed, so disposal finishes and the
                    ' reference is still cleared.
                    Try
                        m_parent.Hide()
                        m_parent.Close()
                        m_parent.Dispose()
                    Catch ex As Exception
                    End Try
                    m_parent = Nothing
                End If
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
