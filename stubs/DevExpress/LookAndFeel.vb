' Stand-in for the DevExpress control library, written for this project.
' Look-and-feel settings, turned into the flat or border style of the owning WinForms control
' once its handle is created (or EndInit).

Imports System.Windows.Forms

Namespace DevExpress.LookAndFeel

	Public Class LookAndFeelSettings
		Private ReadOnly _owner As Control

		Public Sub New(owner As Control)
			_owner = owner
			AddHandler owner.HandleCreated, Sub(sender, e) Apply()
		End Sub

		Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
		''' <summary>While True the control keeps its standard WinForms look and Style is ignored.</summary>
		Public Property UseDefaultLookAndFeel As Boolean = True

		Friend Sub Apply()
			If UseDefaultLookAndFeel Then Return
			Dim flat As Boolean = Style = LookAndFeelStyle.Flat OrElse Style = LookAndFeelStyle.UltraFlat
			Dim border As BorderStyle = If(flat, BorderStyle.FixedSingle, BorderStyle.Fixed3D)
			If TypeOf _owner Is ButtonBase Then
				DirectCast(_owner, ButtonBase).FlatStyle = If(flat, FlatStyle.Flat,
					If(Style = LookAndFeelStyle.Office2003, FlatStyle.Popup, FlatStyle.Standard))
			ElseIf TypeOf _owner Is TextBoxBase Then
				DirectCast(_owner, TextBoxBase).BorderStyle = border
			ElseIf TypeOf _owner Is ListBox Then
				DirectCast(_owner, ListBox).BorderStyle = border
			End If
		End Sub
	End Class

End Namespace
