Option Strict On
Option Explicit On 

Imports DxVBLib

Public Class frmTheForm

	Public Shared Sub Main()
		Application.Run(New frmTheForm)
	End Sub

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		Dim g As System.Drawing.Graphics = e.Graphics

		' Only the part inside the elliptical Region set at load is shown; the rest of this
		' rectangle is clipped.
		Dim rect As New Rectangle(0, 0, Me.Width - 9, Me.Height - 29)

		' NOTE: Use the same rect for both Pen and Brush
		Dim lgBrush As New Drawing2D.LinearGradientBrush(rect, Color.Azure, Color.HotPink, Drawing2D.LinearGradientMode.BackwardDiagonal)
		Dim pen As New Pen(lgBrush)
		g.DrawRectangle(pen, rect)
		g.FillRectangle(lgBrush, rect)
		pen.Dispose()
		lgBrush.Dispose()


	End Sub

	Private Sub frmTheForm_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim mypath As New System.Drawing.Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
		' The ellipse is measured from the form's size at load only, so a later resize keeps
		' this same shape.
		mypath.AddEllipse(3, 3, Me.Width - 10, Me.Height - 30)
		Me.Region = New Region(mypath)

		'Redraw the form
		Me.Invalidate()

	End Sub

	Private Sub cmdRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecord.Click

		Dim mydevice As DirectInputDevice


	End Sub

End Class
