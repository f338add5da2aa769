' A settings window that lets the user pick a controller, then moves the pointer from it on a
' timer. The drop-down and m_controllerList are filled in the same order from one enumeration, so
' a selected index maps straight to its factory. Choosing an entry creates the controller and a
' matching output device.
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Input


Public Class frmSettings

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '' Collect the connected controllers
        m_controllerList = New List(Of IControllerFactory)

        '' Setup the drop down controller list
        ResetController()
    End Sub

    Private Sub ResetController()
        '' Setup the drop down controller list
        With comboBoxController.Items
            .Clear()
            ' Both collections are cleared and refilled together so their indexes stay aligned.
            m_controllerList.Clear()

            For Each itx As IControllerFactory In New ControllerFactoryEnumerable
                .Add(itx.Description)
                m_controllerList.Add(itx)
            Next
        End With

    End Sub

    Private Sub clockTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clockTimer.Tick
        If m_controller IsNot Nothing And m_outputDev IsNot Nothing Then
            If m_controller.IsConnected Then
                m_wasConnectedLast = True

                '' Modify the mouse position based on joystick data
                Dim pt As PointF = m_controller.GetLeftStickPos
                ' Rescales the 0 to 1 position to -1 to 1 around the centre. For example, X 0.75
                ' becomes 0.5 and a centred 0.5 becomes 0, so the pointer moves only while the
                ' stick is off centre.
                pt = New PointF((pt.X * 2) - 1, (pt.Y * 2) - 1)
                m_outputDev.MoveMouse(pt)
            Else
                '' Show the form if the controller has suddenly been disconnected
                If m_wasConnectedLast Then
                    m_wasConnectedLast = False
                    Me.Show()
                End If
            End If

        End If

    End Sub

    Private Sub comboBoxController_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxController.SelectedIndexChanged
        If m_controller IsNot Nothing Then
            ' The previous controller is released first, and for a virtual controller this also
            ' closes its window.
            m_controller.Dispose()
            m_controller = Nothing
        End If

        If comboBoxController.SelectedIndex <> -1 Then
            m_controller = m_controllerList.Item(comboBoxController.SelectedIndex).CreateController()

            '' Determine if any output devices are required
            If m_controller.GetType Is GetType(VirtualController) Then
                Dim out As New VirtualControlOutput
                m_outputDev = out
                out.Parent = CType(m_controller, VirtualController).Parent
            Else
                m_outputDev = New StandardControlOutput
            End If
        End If
    End Sub

    Private m_controller As IController
    Private m_outputDev As IControlOutput

    Private m_controllerList As List(Of IControllerFactory)

    Private m_wasConnectedLast As Boolean
End Class
