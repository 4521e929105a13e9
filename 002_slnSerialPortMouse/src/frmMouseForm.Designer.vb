Partial Public Class frmMouseForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            m_CommPort.Close()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents tmrReadCommPort As System.Windows.Forms.Timer
    Friend WithEvents lblDisplay As System.Windows.Forms.TextBox
    Friend WithEvents picTarget As System.Windows.Forms.PictureBox
    Friend WithEvents picMouse As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tmrReadCommPort = New System.Windows.Forms.Timer(Me.components)
        Me.lblDisplay = New System.Windows.Forms.TextBox()
        Me.picTarget = New System.Windows.Forms.PictureBox()
        Me.picMouse = New System.Windows.Forms.PictureBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tmrReadCommPort
        '
        Me.tmrReadCommPort.Interval = 1
        '
        'lblDisplay
        '
        Me.lblDisplay.Location = New System.Drawing.Point(8, 8)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(304, 20)
        Me.lblDisplay.TabIndex = 2
        Me.lblDisplay.Text = ""
        '
        'picTarget
        '
        Me.picTarget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTarget.Location = New System.Drawing.Point(104, 80)
        Me.picTarget.Name = "picTarget"
        Me.picTarget.Size = New System.Drawing.Size(80, 64)
        Me.picTarget.TabIndex = 3
        Me.picTarget.TabStop = False
        '
        'picMouse
        '
        Me.picMouse.BackColor = System.Drawing.SystemColors.HotTrack
        Me.picMouse.Location = New System.Drawing.Point(160, 168)
        Me.picMouse.Name = "picMouse"
        Me.picMouse.Size = New System.Drawing.Size(8, 8)
        Me.picMouse.TabIndex = 4
        Me.picMouse.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Location = New System.Drawing.Point(104, 248)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(80, 16)
        Me.lblStatus.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(240, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 56)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Button1"
        '
        'frmMouseForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 325)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.picMouse)
        Me.Controls.Add(Me.picTarget)
        Me.Controls.Add(Me.lblDisplay)
        Me.Name = "frmMouseForm"
        Me.Text = "Mouse Form"
        Me.ResumeLayout(False)

    End Sub

End Class
