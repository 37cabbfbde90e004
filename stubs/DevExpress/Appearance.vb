' Stand-in for the DevExpress control library, written for this project.
' Appearance settings, copied onto the owning WinForms control. The designer sets values and their
' Use flags in either order, so they take effect once the control's handle is created (or EndInit).

Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils

	Public Class AppearanceObject
		Private ReadOnly _owner As Control

		Public Sub New(owner As Control)
			_owner = owner
			AddHandler owner.HandleCreated, Sub(sender, e) Apply()
		End Sub

		Public Property BackColor As Color
		Public Property BorderColor As Color
		Public Property Font As Font
		Public ReadOnly Property Options As New AppearanceOptions()
		Public ReadOnly Property TextOptions As New TextOptions()

		''' <summary>Copies every setting whose Use flag is on onto the owner control.</summary>
		Friend Sub Apply()
			If Options.UseFont AndAlso Font IsNot Nothing Then _owner.Font = Font
			If Options.UseBackColor AndAlso Not BackColor.IsEmpty Then
				Try
					_owner.BackColor = BackColor
				Catch ex As ArgumentException
					' Text and list boxes refuse transparent colours; they keep their own.
				End Try
			End If
			If TypeOf _owner Is ButtonBase Then
				Dim button = DirectCast(_owner, ButtonBase)
				If Options.UseBorderColor AndAlso Not BorderColor.IsEmpty Then
					' A flat button cannot draw a transparent border, so it draws none instead.
					button.FlatAppearance.BorderSize = If(BorderColor.A = 0, 0, 1)
					If BorderColor.A <> 0 Then button.FlatAppearance.BorderColor = BorderColor
				End If
				If Options.UseTextOptions Then
					button.TextAlign = TextOptions.ToContentAlignment()
					button.AutoEllipsis = TextOptions.HasEllipsis()
				End If
			ElseIf TypeOf _owner Is TextBox AndAlso Options.UseTextOptions Then
				DirectCast(_owner, TextBox).TextAlign = TextOptions.ToHorizontalAlignment()
			End If
		End Sub
	End Class

	Public Class AppearanceOptions
		Public Property UseBackColor As Boolean
		Public Property UseBorderColor As Boolean
		Public Property UseFont As Boolean
		Public Property UseTextOptions As Boolean
	End Class

	Public Class TextOptions
		Public Property HAlignment As HorzAlignment
		Public Property VAlignment As VertAlignment
		Public Property Trimming As Trimming

		''' <summary>Combines both alignments; Default centres, as a button does.</summary>
		Friend Function ToContentAlignment() As ContentAlignment
			' ContentAlignment is a grid of flags: column 1/2/4 times row 1/16/256.
			Dim column As Integer = If(HAlignment = HorzAlignment.Near, 1, If(HAlignment = HorzAlignment.Far, 4, 2))
			Dim row As Integer = If(VAlignment = VertAlignment.Top, 1, If(VAlignment = VertAlignment.Bottom, 256, 16))
			Return CType(column * row, ContentAlignment)
		End Function

		''' <summary>Maps the horizontal alignment; Default is left, as a text box is.</summary>
		Friend Function ToHorizontalAlignment() As HorizontalAlignment
			If HAlignment = HorzAlignment.Center Then Return HorizontalAlignment.Center
			If HAlignment = HorzAlignment.Far Then Return HorizontalAlignment.Right
			Return HorizontalAlignment.Left
		End Function

		Friend Function HasEllipsis() As Boolean
			Return Trimming = Trimming.EllipsisCharacter OrElse Trimming = Trimming.EllipsisWord OrElse
				Trimming = Trimming.EllipsisPath
		End Function
	End Class

End Namespace
