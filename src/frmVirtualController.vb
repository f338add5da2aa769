' A window that stands in for both a gamepad and a screen. Dragging in the two stick boxes stores
' clamped 0 to 1 positions in the VirtualController this form owns. Output comes back through
' VirtMoveMouse and the button properties, and the virtual screen paints the resulting cursor.
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Xna.Framework.Input

Public Class frmVirtualController
    Public ReadOnly Property Controller() As IController
        Get
            Return m_controller
        End Get
    End Property

    Private Sub picLeftStick_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picLeftStick.Paint
        With e.Graphics
            .Clear(Color.White)
            ' Scales the fraction back to pixels and draws a 10-pixel circle centred on that
            ' point. For example, 0.5 in a box 100 pixels wide covers X 45 to 55.
            Dim center As PointF = m_controller.GetLeftStickPos
            .DrawEllipse(Pens.Black, New Rectangle(CInt(center.X * (picLeftStick.Width) - 5), CInt(center.Y * (picLeftStick.Height) - 5), 10, 10))
        End With
    End Sub

    Private Sub picRightStick_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picRightStick.Paint
        With e.Graphics
            .Clear(Color.White)
            Dim center As PointF = m_controller.GetRightStickPos
            .DrawEllipse(Pens.Black, New Rectangle(CInt(center.X * (picLeftStick.Width) - 5), CInt(center.Y * (picLeftStick.Height) - 5), 10, 10))
        End With
    End Sub

    Private Sub picStick_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLeftStick.MouseMove, picLeftStick.MouseDown, picRightStick.MouseMove, picRightStick.MouseDown
        ' One handler covers moves and presses on both boxes, and it ignores any event without the
        ' left button held, so a stick follows only a drag.
        If (e.Button And MouseButtons.Left) = 0 Then Exit Sub
        Dim leftStick As Boolean = sender Is picLeftStick

        '' Calculate the percentage
        Dim pt As New PointF((e.X / 100), (e.Y / 100))
        If pt.X < 0 Then pt.X = 0
        If pt.X > 1 Then pt.X = 1
        If pt.Y < 0 Then pt.Y = 0
        If pt.Y > 1 Then pt.Y = 1

        If leftStick Then
            m_controller.SetLeftStickPos(pt)
            picLeftStick.Refresh()
        Else
            m_controller.SetRightStickPos(pt)
            picRightStick.Refresh()
        End If
    End Sub

    Private Sub picVirtualScreen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picVirtualScreen.Paint
        With e.Graphics
            .Clear(Color.LightBlue)

            ' The buttons are packed as bit flags, left as 1 and right as 2, so each combination
            ' selects one fill colour.
            Dim buttons As Integer = 0
            If m_leftButton Then buttons += 1
            If m_rightButton Then buttons += 2

            Select Case buttons
                Case 0 '' None
                    .FillEllipse(Brushes.WhiteSmoke, New Rectangle(CInt(m_mousePos.X - 5), CInt(m_mousePos.Y - 5), 10, 10))
                Case 1 '' Left
                    .FillEllipse(Brushes.Green, New Rectangle(CInt(m_mousePos.X - 5), CInt(m_mousePos.Y - 5), 10, 10))
                Case 2 '' Right
                    .FillEllipse(Brushes.Red, New Rectangle(CInt(m_mousePos.X - 5), CInt(m_mousePos.Y - 5), 10, 10))
                Case 3 '' Both
                    .FillEllipse(Brushes.Yellow, New Rectangle(CInt(m_mousePos.X - 5), CInt(m_mousePos.Y - 5), 10, 10))
            End Select

            ' The outline is drawn after the fill so the cursor stays visible whatever the fill
            ' colour.
            .DrawEllipse(Pens.Black, New Rectangle(CInt(m_mousePos.X - 5), CInt(m_mousePos.Y - 5), 10, 10))
        End With
    End Sub

    ''' <summary>
    ''' Moves the virtual screen's cursor by pt (-1..1 on each axis) times the speed of the real
    ''' one, kept inside the screen.
    ''' </summary>
    Public Function VirtMoveMouse(ByVal pt As PointF) As Boolean
        ' Adds pt times SimulateInput.MouseSpeed pixels, then clamps the result to the client area
        ' so the cursor stops at the edges.
        m_mousePos.X = Math.Max(0, Math.Min(picVirtualScreen.ClientSize.Width, m_mousePos.X + pt.X * SimulateInput.MouseSpeed))
        m_mousePos.Y = Math.Max(0, Math.Min(picVirtualScreen.ClientSize.Height, m_mousePos.Y + pt.Y * SimulateInput.MouseSpeed))
        picVirtualScreen.Refresh()
        Return True
    End Function

#Region " Upcalls  "
    ''' <summary>
    ''' Created with this form as its parent, so disposing the controller tears the form down.
    ''' </summary>
    Private m_controller As New VirtualController(Me)
    Private m_mousePos As PointF
    Private m_leftButton As Boolean
    Private m_rightButton As Boolean

    Public Property LeftButton() As Boolean
        Get
            Return m_leftButton
        End Get
        Set(ByVal v As Boolean)
            m_leftButton = v
        End Set
    End Property

    Public Property RightButton() As Boolean
        Get
            Return m_rightButton
        End Get
        Set(ByVal v As Boolean)
            m_rightButton = v
        End Set
    End Property
#End Region

End Class
