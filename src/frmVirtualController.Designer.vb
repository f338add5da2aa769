<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVirtualController
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picLeftStick = New System.Windows.Forms.PictureBox
        Me.picRightStick = New System.Windows.Forms.PictureBox
        Me.picVirtualScreen = New System.Windows.Forms.PictureBox
        CType(Me.picLeftStick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRightStick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVirtualScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLeftStick
        '
        Me.picLeftStick.BackColor = System.Drawing.Color.White
        Me.picLeftStick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLeftStick.Location = New System.Drawing.Point(12, 78)
        Me.picLeftStick.Name = "picLeftStick"
        Me.picLeftStick.Size = New System.Drawing.Size(100, 100)
        Me.picLeftStick.TabIndex = 0
        Me.picLeftStick.TabStop = False
        '
        'picRightStick
        '
        Me.picRightStick.BackColor = System.Drawing.Color.White
        Me.picRightStick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRightStick.Location = New System.Drawing.Point(118, 78)
        Me.picRightStick.Name = "picRightStick"
        Me.picRightStick.Size = New System.Drawing.Size(100, 100)
        Me.picRightStick.TabIndex = 1
        Me.picRightStick.TabStop = False
        '
        'picVirtualScreen
        '
        Me.picVirtualScreen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picVirtualScreen.Location = New System.Drawing.Point(241, 12)
        Me.picVirtualScreen.Name = "picVirtualScreen"
        Me.picVirtualScreen.Size = New System.Drawing.Size(215, 252)
        Me.picVirtualScreen.TabIndex = 2
        Me.picVirtualScreen.TabStop = False
        '
        'frmVirtualController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.picVirtualScreen)
        Me.Controls.Add(Me.picRightStick)
        Me.Controls.Add(Me.picLeftStick)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmVirtualController"
        Me.ShowInTaskbar = False
        Me.Text = "Virtual Controller"
        CType(Me.picLeftStick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRightStick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVirtualScreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picLeftStick As System.Windows.Forms.PictureBox
    Friend WithEvents picRightStick As System.Windows.Forms.PictureBox
    Friend WithEvents picVirtualScreen As System.Windows.Forms.PictureBox
End Class
