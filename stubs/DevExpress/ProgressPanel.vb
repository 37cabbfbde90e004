' Stand-in for the DevExpress control library, written for this project.
' A plain control that shows its caption centred while the form is busy.

Imports System.Windows.Forms

Namespace DevExpress.XtraWaitForm

	Public Class ProgressPanel
		Inherits Control

		Public Sub New()
			Text = "Please Wait"
			DoubleBuffered = True
			SetStyle(ControlStyles.ResizeRedraw, True)
		End Sub

		''' <summary>The caption is the control's Text.</summary>
		Protected Overrides Sub OnTextChanged(e As EventArgs)
			MyBase.OnTextChanged(e)
			Invalidate()
		End Sub

		Protected Overrides Sub OnPaint(e As PaintEventArgs)
			MyBase.OnPaint(e)
			TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor,
				TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
		End Sub
	End Class

End Namespace
