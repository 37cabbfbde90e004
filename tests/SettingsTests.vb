Imports System.Data.SqlClient
Imports System.IO
Imports RenleTro.Security
Imports ConnectionStrings = App.Singletons.ConnectionStrings

''' <summary>
''' The "App" collection keeps these changes to App.Configuration from overlapping with other tests.
''' </summary>
<Collection("App")>
Public Class SettingsTests
    Private ReadOnly Fixture As AppFixture

    Public Sub New(Fixture As AppFixture)
        Me.Fixture = Fixture
    End Sub

    <Fact>
    Public Sub ConnectionString_IntegratedSecurityLeavesUserAndPasswordOut()
        ' With integrated security on, the user name and password given are left out of the
        ' connection string.
        Dim Integrated As New SqlConnectionStringBuilder(ConnectionStrings.BuildConnectionString("db1", "GT", True, "bob", "secret"))
        Assert.True(Integrated.IntegratedSecurity)
        Assert.Equal("", Integrated.UserID)
        Assert.Equal("", Integrated.Password)

        App.Configuration.SqlServer = "db2"
        App.Configuration.SqlUseIntegratedSecurity = False
        App.Configuration.SqlUsername = "bob"
        ' Reading back the ';' and the quote through SqlConnectionStringBuilder shows that the
        ' password was escaped correctly when the string was built.
        App.Configuration.SqlPassword = "se;cret'"
        Dim Login As New SqlConnectionStringBuilder(ConnectionStrings.GetConnectionString())
        Assert.Equal("db2", Login.DataSource)
        Assert.False(Login.IntegratedSecurity)
        Assert.Equal("bob", Login.UserID)
        Assert.Equal("se;cret'", Login.Password)
    End Sub

    <Fact>
    Public Sub Options_NeedTheAdminPasswordToEdit_OkSavesAndReopensThePrinterPort()
        ' The admin password is stored encrypted. The password dialog must accept the plain text
        ' "let-me-in".
        App.Configuration.AdminPassword = Aes256.Encrypt("let-me-in")
        Dim SecondPrinter As New ZebraPrinter.PrinterServer(0, Path.Combine(Fixture.Folder, "second.zpl"))
        SecondPrinter.Start()
        ' The port is saved so that Finally can point the app back at the fixture's printer.
        Dim SavedPort As Integer = App.Configuration.BarcodePort
        Try
            Using Form = OpenForm()
                ' Type builds a dialog answer that types the given password and clicks OK.
                Dim Type = Function(Password As String) New Action(Of Form)(
                    Sub(Dialog)
                        CType(Dialog, frmEnterPassword).txtPassword.Text = Password
                        CType(Dialog, frmEnterPassword).btnOK.PerformClick()
                    End Sub)
                Dim Close As Action(Of Form) = Sub(Dialog) Dialog.Close()

                ' Cancelling the password prompt must open no Options window. Only one of the
                ' three answers offered is used.
                Assert.Equal({"Enter Password"}, AnswerDialogs(Sub() Form.mnuOptions.PerformClick(),
                    Answer("Enter Password", Sub(Dialog) CType(Dialog, frmEnterPassword).btnCancel.PerformClick()),
                    Answer("Options", Close), Answer("Options (read-only)", Close)))

                Dim ReadOnlyBox As Boolean = False
                ' A wrong password shows an "Administrator" box, then Options in read-only mode.
                Assert.Equal({"Enter Password", "Administrator", "Options (read-only)"}, AnswerDialogs(Sub() Form.mnuOptions.PerformClick(),
                    Answer("Enter Password", Type("guess")), Answer("Administrator", Close),
                    Answer("Options (read-only)", Sub(Dialog)
                                                      ' ReadOnly is captured inside the answer because the
                                                      ' dialog is closed before the assertion runs.
                                                      ReadOnlyBox = CType(Dialog, frmOptions).ltbxBarcodePort.ReadOnly
                                                      Dialog.Close()
                                                  End Sub)))
                Assert.True(ReadOnlyBox)

                Assert.Equal({"Enter Password", "Options"}, AnswerDialogs(Sub() Form.mnuOptions.PerformClick(),
                    Answer("Enter Password", Type("let-me-in")),
                    Answer("Options", Sub(Dialog)
                                          CType(Dialog, frmOptions).ltbxBarcodePort.Text = CStr(SecondPrinter.Port)
                                          CType(Dialog, frmOptions).btnOK.PerformClick()
                                      End Sub)))
                ' OK writes the new port to Settings.xml in the data folder.
                Assert.Contains("<BarcodePort>" & SecondPrinter.Port & "</BarcodePort>", File.ReadAllText(Path.Combine(ConnectionStrings.GetDataPath(), "Settings.xml")))
                ' The form is expected to reconnect to the printer on the new port.
                WaitFor(Function() Form.lblPrinterStatus.Text = "Printer connection: Connected", "the printer on the new port")

                Form.txtPartNumber.Text = "VI.1001"
                Form.txtQty.Text = "1"
                Form.btnPrintStart.PerformClick()
                WaitFor(Function() Level(Form) = "PrintComplete", "a label on the new port")
                Assert.Equal(1, SecondPrinter.LabelsPrinted)
            End Using
        Finally
            App.Configuration.BarcodePort = SavedPort
            SecondPrinter.Stop()
        End Try
    End Sub

End Class
