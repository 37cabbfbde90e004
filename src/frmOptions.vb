''' <summary>Edits the printer port and the card settings; read-only unless opened by an administrator. OK saves.</summary>
Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed at construction, this flag decides both whether the four boxes are editable and
    ''' whether OK writes anything back to the configuration.
    ''' </summary>
    Private ReadOnly isAdmin As Boolean

    Friend ltbxBarcodePort As New NtxLabeledTextBox With {.Caption = "Printer port", .Location = New Point(12, 12), .Width = 260}
    Friend ltbxFieldByte As New NtxLabeledTextBox With {.Caption = "Field byte", .Location = New Point(12, 62), .Width = 260}
    Friend ltbxCardByte As New NtxLabeledTextBox With {.Caption = "Card byte", .Location = New Point(12, 112), .Width = 260}
    Friend ltbxCardRestartTimeoutSeconds As New NtxLabeledTextBox With {.Caption = "Card restart timeout (seconds)", .Location = New Point(12, 162), .Width = 260}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(116, 218)}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(197, 218), .DialogResult = DialogResult.Cancel}

    Public Sub New(isAdmin As Boolean)
        Me.isAdmin = isAdmin
        Text = If(isAdmin, "Options", "Options (read-only)")
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(284, 253)
        ' Each box shows its current configuration value as text through CStr; nothing is checked
        ' on load, so whatever the configuration holds is shown as it stands.
        ltbxBarcodePort.Text = CStr(App.Configuration.BarcodePort)
        ltbxFieldByte.Text = CStr(App.Configuration.FieldByte)
        ltbxCardByte.Text = CStr(App.Configuration.CardByte)
        ltbxCardRestartTimeoutSeconds.Text = CStr(App.Configuration.CardRestartTimeoutSeconds)
        For Each Box In {ltbxBarcodePort, ltbxFieldByte, ltbxCardByte, ltbxCardRestartTimeoutSeconds}
            ' Every box gets the same ReadOnly flag, so a non-administrator sees all four values
            ' but can change none of them.
            Box.ReadOnly = Not isAdmin
            Controls.Add(Box)
        Next
        Controls.AddRange({btnOK, btnCancel})
        AcceptButton = btnOK
        ' btnCancel carries DialogResult.Cancel itself, so Cancel or Esc closes the dialog with no
        ' handler, leaving the configuration unchanged.
        CancelButton = btnCancel
    End Sub

    Private Sub OnOKClick(sender As Object, e As EventArgs) Handles btnOK.Click
        If isAdmin Then
            Dim Port, Timeout As Integer
            Dim Field, Card As Byte
            ' AndAlso stops at the first box that fails to parse, and nothing is assigned until
            ' all four succeed, so one bad entry leaves every setting untouched. Byte.TryParse
            ' rejects "256", and Integer.TryParse rejects "1.5".
            If Not (Integer.TryParse(ltbxBarcodePort.Text, Port) AndAlso Byte.TryParse(ltbxFieldByte.Text, Field) AndAlso
                    Byte.TryParse(ltbxCardByte.Text, Card) AndAlso Integer.TryParse(ltbxCardRestartTimeoutSeconds.Text, Timeout)) Then
                MessageBox.Show("Enter whole numbers; the field and card bytes run from 0 to 255.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Returning before DialogResult is set keeps the dialog open so the entry can be
                ' corrected.
                Return
            End If
            App.Configuration.BarcodePort = Port
            App.Configuration.FieldByte = Field
            App.Configuration.CardByte = Card
            App.Configuration.CardRestartTimeoutSeconds = Timeout
            App.Configuration.Save()
        End If
        ' A non-administrator's OK also reaches this line, closing the dialog with OK even though
        ' nothing was saved.
        DialogResult = DialogResult.OK
    End Sub

End Class
