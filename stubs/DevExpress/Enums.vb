' Stand-in for the DevExpress control library, written for this project.
' The enumerations that the designer code assigns to appearance and look-and-feel settings.

Namespace DevExpress.Utils

	Public Enum HorzAlignment
		[Default]
		Near
		Center
		Far
	End Enum

	Public Enum VertAlignment
		[Default]
		Top
		Center
		Bottom
	End Enum

	Public Enum Trimming
		[Default]
		None
		Character
		Word
		EllipsisCharacter
		EllipsisWord
		EllipsisPath
	End Enum

End Namespace

Namespace DevExpress.LookAndFeel

	Public Enum LookAndFeelStyle
		Flat
		UltraFlat
		Style3D
		Office2003
		Skin
	End Enum

End Namespace
