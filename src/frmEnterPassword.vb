''' <summary>Asks for the administrator password.</summary>
Public Class frmEnterPassword
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend, so the caller reads the typed password from this box after ShowDialog returns.
    ''' </summary>
    Friend WithEvents txtPassword As New TextBox With {.Location = New Point(12, 32), .Size = New Size(260, 20), .PasswordChar = "*"c}
    ''' <summary>
    ''' A button's DialogResult closes the modal form with that result, so neither button needs a
    ''' click handler.
    ''' </summary>
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(116, 64), .DialogResult = DialogResult.OK}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(197, 64), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Enter Password"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(284, 99)
        Controls.Add(New Label With {.Text = "Password:", .Location = New Point(12, 12), .AutoSize = True})
        Controls.AddRange({txtPassword, btnOK, btnCancel})
        ' Enter acts as OK and Escape as Cancel.
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

End Class
