' Stand-in for the DevExpress control library, written for this project.
' The editor controls of the form, each a plain WinForms control with the extra settings it needs.

Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors

	Public Class SimpleButton
		Inherits Button

		Public Sub New()
			Appearance = New AppearanceObject(Me)
			LookAndFeel = New LookAndFeelSettings(Me)
		End Sub

		Public ReadOnly Property Appearance As AppearanceObject
		Public ReadOnly Property LookAndFeel As LookAndFeelSettings

		''' <summary>False keeps the button from taking focus when clicked or tabbed to.</summary>
		Public Property AllowFocus As Boolean
			Get
				Return GetStyle(ControlStyles.Selectable)
			End Get
			Set(value As Boolean)
				SetStyle(ControlStyles.Selectable, value)
				TabStop = value
			End Set
		End Property
	End Class

	''' <summary>An editor's Properties: settings applied to the owner control, at the latest by EndInit.</summary>
	Public Class EditorProperties
		Implements ISupportInitialize

		Public Sub New(owner As Control)
			Me.Owner = owner
			Appearance = New AppearanceObject(owner)
			LookAndFeel = New LookAndFeelSettings(owner)
		End Sub

		Protected ReadOnly Property Owner As Control
		Public ReadOnly Property Appearance As AppearanceObject
		Public ReadOnly Property LookAndFeel As LookAndFeelSettings

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
			Owner.SuspendLayout()
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
			Appearance.Apply()
			LookAndFeel.Apply()
			Owner.ResumeLayout()
		End Sub
	End Class

	Public Class MemoEditProperties
		Inherits EditorProperties

		Public Sub New(owner As TextBox)
			MyBase.New(owner)
		End Sub

		''' <summary>Sets the memo's scroll bars; a horizontal bar turns word wrapping off.</summary>
		Public Property ScrollBars As ScrollBars
			Get
				Return DirectCast(Owner, TextBox).ScrollBars
			End Get
			Set(value As ScrollBars)
				Dim memo = DirectCast(Owner, TextBox)
				memo.Multiline = True
				memo.ScrollBars = value
				memo.WordWrap = (value = ScrollBars.None OrElse value = ScrollBars.Vertical)
			End Set
		End Property
	End Class

	Public Class ProgressBarProperties
		Inherits EditorProperties

		Public Sub New(owner As ProgressBar)
			MyBase.New(owner)
		End Sub

		Public Property Maximum As Integer
			Get
				Return DirectCast(Owner, ProgressBar).Maximum
			End Get
			Set(value As Integer)
				DirectCast(Owner, ProgressBar).Maximum = value
			End Set
		End Property
	End Class

	''' <summary>A text box; its own Appearance and LookAndFeel are those of its Properties.</summary>
	Public Class TextEdit
		Inherits TextBox

		Public Sub New()
			Properties = CreateProperties()
		End Sub

		Protected Overridable Function CreateProperties() As EditorProperties
			Return New EditorProperties(Me)
		End Function

		Public ReadOnly Property Properties As EditorProperties

		Public ReadOnly Property Appearance As AppearanceObject
			Get
				Return Properties.Appearance
			End Get
		End Property

		Public ReadOnly Property LookAndFeel As LookAndFeelSettings
			Get
				Return Properties.LookAndFeel
			End Get
		End Property
	End Class

	Public Class MemoEdit
		Inherits TextEdit

		Public Sub New()
			Multiline = True
			AcceptsReturn = True
		End Sub

		Protected Overrides Function CreateProperties() As EditorProperties
			Return New MemoEditProperties(Me)
		End Function

		Public Shadows ReadOnly Property Properties As MemoEditProperties
			Get
				Return DirectCast(MyBase.Properties, MemoEditProperties)
			End Get
		End Property
	End Class

	Public Class ListBoxControl
		Inherits ListBox
		Implements ISupportInitialize

		Public Sub New()
			Appearance = New AppearanceObject(Me)
		End Sub

		Public ReadOnly Property Appearance As AppearanceObject

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
			BeginUpdate()
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
			EndUpdate()
			Appearance.Apply()
		End Sub
	End Class

	Public Class ProgressBarControl
		Inherits ProgressBar

		Public Sub New()
			Properties = New ProgressBarProperties(Me)
		End Sub

		Public ReadOnly Property Properties As ProgressBarProperties

		''' <summary>The bar's value, clamped into the range Minimum to Maximum.</summary>
		Public Property Position As Integer
			Get
				Return Value
			End Get
			Set(value As Integer)
				Me.Value = Math.Max(Minimum, Math.Min(Maximum, value))
			End Set
		End Property
	End Class

End Namespace
