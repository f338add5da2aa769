' Sends output to a virtual controller window instead of the desktop. Pointer moves and button
' changes are written into the frmVirtualController assigned to Parent, which then redraws its
' virtual screen. Until Parent is set, every call does nothing and MoveMouse returns False.
Imports System.Windows.Forms
Imports System.Drawing

Public NotInheritable Class VirtualControlOutput
    Implements IControlOutput

#Region "   IControlOutput Support"
    Public Function MoveMouse(ByVal pt As PointF) As Boolean Implements IControlOutput.MoveMouse
        If (m_parent IsNot Nothing) Then
            Return m_parent.VirtMoveMouse(pt)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The virtual screen has nowhere to show typed text, so the text is discarded.
    ''' </summary>
    Public Sub TypeString(ByVal k As String) Implements IControlOutput.TypeString
    End Sub

    Public Sub SetMouseButtonState(ByVal button As MouseButtons, ByVal state As Boolean) Implements IControlOutput.SetMouseButtonState
        If (m_parent IsNot Nothing) Then
            Select Case button
                Case MouseButtons.Left
                    m_parent.LeftButton = state
                Case MouseButtons.Right
                    m_parent.RightButton = state
            End Select
            ' Repaints immediately so the cursor colour matches the new button state, even when
            ' the button is neither left nor right.
            m_parent.picVirtualScreen.Refresh()
        End If
    End Sub

    Public Property Parent() As frmVirtualController
        Get
            Return m_parent
        End Get
        Set(ByVal value As frmVirtualController)
            m_parent = value
        End Set
    End Property
#End Region

#Region "   Upcalls "
    Private m_parent As frmVirtualController
#End Region

End Class
