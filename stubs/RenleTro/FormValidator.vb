' Stand-in for the maker's form validation helper (RenleTro.Windows.Forms), written for this project from its callers.
Imports System.Windows.Forms

Namespace RenleTro.Windows.Forms

    ''' <summary>Checks each added control whenever its text changes and reports the result.</summary>
    Public Class FormValidator
        Public Delegate Function CustomValidator(Ctrl As Control) As Boolean
        Public Event ControlValidated(Ctrl As Control, IsValid As Boolean)

        Private ReadOnly Rules As New Dictionary(Of Control, Func(Of Control, Boolean))
        Private ReadOnly Results As New Dictionary(Of Control, Boolean)

        ''' <summary>A control checked by a custom function; DefaultValue, when given, fills an empty control.</summary>
        Public Sub AddControl(Ctrl As Control, DefaultValue As Object, Validator As CustomValidator, Required As Boolean)
            Add(Ctrl, DefaultValue, Function(c) (Not Required OrElse c.Text.Trim().Length > 0) And (Validator Is Nothing OrElse Validator(c)))
        End Sub

        ''' <summary>A control that must hold a number from Minimum to Maximum.</summary>
        Public Sub AddControl(Ctrl As Control, DefaultValue As Object, Minimum As Double, Maximum As Double, Required As Boolean, WholeNumber As Boolean)
            Add(Ctrl, DefaultValue,
                Function(c)
                    Dim Text As String = c.Text.Trim()
                    If Text.Length = 0 Then Return Not Required
                    Dim Value As Double
                    If WholeNumber Then
                        Dim Whole As Integer
                        If Not Integer.TryParse(Text, Whole) Then Return False
                        Value = Whole
                    ElseIf Not Double.TryParse(Text, Value) Then
                        Return False
                    End If
                    Return Value >= Minimum AndAlso Value <= Maximum
                End Function)
        End Sub

        Public ReadOnly Property IsValid As Boolean
            Get
                Return Results.Values.All(Function(v) v)
            End Get
        End Property

        Private Sub Add(Ctrl As Control, DefaultValue As Object, Rule As Func(Of Control, Boolean))
            Rules(Ctrl) = Rule
            AddHandler Ctrl.TextChanged, AddressOf OnTextChanged
            If DefaultValue IsNot Nothing AndAlso Ctrl.Text.Length = 0 Then
                Ctrl.Text = DefaultValue.ToString()
            Else
                Check(Ctrl)
            End If
        End Sub

        Private Sub OnTextChanged(sender As Object, e As EventArgs)
            Check(DirectCast(sender, Control))
        End Sub

        Private Sub Check(Ctrl As Control)
            Dim Valid As Boolean = Rules(Ctrl)(Ctrl)
            Results(Ctrl) = Valid
            RaiseEvent ControlValidated(Ctrl, Valid)
        End Sub
    End Class

End Namespace
