Partial Class frmTheForm
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents cmdRecord As System.Windows.Forms.Button

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.cmdRecord = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'cmdRecord
		'
		Me.cmdRecord.Location = New System.Drawing.Point(80, 80)
		Me.cmdRecord.Name = "cmdRecord"
		Me.cmdRecord.Size = New System.Drawing.Size(80, 40)
		Me.cmdRecord.TabIndex = 0
		Me.cmdRecord.Text = "Record"
		'
		'frmTheForm
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(256, 229)
		Me.Controls.Add(Me.cmdRecord)
		Me.Name = "frmTheForm"
		Me.ResumeLayout(False)

	End Sub

End Class
