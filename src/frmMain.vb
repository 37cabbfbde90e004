' Declares the designer-generated half of the main form: its disposal, every control it holds, and
' the fields that track scanning, printing and dialog state. Dispose releases the designer's
' component container before the base form cleans up. Two anchored regular expressions define the
' allowed part-number and quantity input. The remaining fields hold the current part, run,
' printing level, label count and queued message-box settings, all shared across the form's other
' partial code.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.VisualEffects
Imports RenleTro.Windows.Forms
Imports RenleTro.GalaxyTRACK.AIM
Imports RenleTro.Zebra
Imports GalaxyTrack.AIM.LabelPrinter.My.Resources
Imports RenleTro.Security

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the container
        ' throws.
        Try
            ' A false value means the call came from the finalizer, where other managed objects
            ' may already be gone, so the container is only touched on an explicit Dispose.
            If disposing Then
                If _components IsNot Nothing Then
                    _components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents ilIcons As System.Windows.Forms.ImageList
    Friend WithEvents ppLoading As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblPrintItemDescription As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnPrintStart As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlPrintStatus As System.Windows.Forms.Panel
    Friend WithEvents btnPrintCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintPause As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblPrintingLabels As System.Windows.Forms.Label
    Friend WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents pnlPrintStatusNotification As System.Windows.Forms.Panel
    Friend WithEvents btnPrintStatusOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintStatusCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintStatusResume As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblIcon As System.Windows.Forms.Label
    Friend WithEvents lblPrintStatus As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBarcodeStatus As System.Windows.Forms.Label
    Friend WithEvents lblCoreStatus As System.Windows.Forms.Label
    Friend WithEvents lblPrinterStatus As System.Windows.Forms.Label
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgwRetrieveRFIDTable As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblPartDescription As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblLastTagPrinted As Label

#Region "Constants"

    ''' <summary>
    ''' The anchors force the whole input to match, so an empty string fails, "AB 12" passes, and a
    ''' ten-character value such as "1234567890" fails.
    ''' </summary>
    Private Const PartNumberPattern As String = "^[\x20-\x7F]{1,9}$"   'Ascii characters 0x20-0x7F, 1 - 9 characters
    ''' <summary>
    ''' The alternatives cover 1-9, 10-99, 100-999, 1000-4999 and exactly 5000, so leading zeros are
    ''' rejected: "007" fails, "4999" passes, "5001" fails.
    ''' </summary>
    Private Const QuantityPattern As String = "^([1-9]|[1-9][0-9]|[1-9][0-9]{2}|[1-4][0-9]{3}|5000)$"     '1 - 5000

#End Region

#Region "Private Fields"

    ''' <summary>
    ''' FromArgb throws unless every channel lies within 0-255.
    ''' </summary>
    Private DisconnectedColor As Color = Color.FromArgb(225, 237, 251)
    Private _secondaryColor As Color = Color.FromArgb(75, 100, 125)
    ''' <summary>
    ''' The three-argument FromArgb gives an opaque colour with alpha 255.
    ''' </summary>
    Private ConnectedColor As Color = Color.FromArgb(255, 255, 204)

    Private _hostControl As HostControl

    Private _barcodeEngine As BarcodeEngine.BarcodeEngine
    ''' <summary>
    ''' Starts as Nothing, so code using it must allow for no scanner being selected.
    ''' </summary>
    Private _activeScanner As BarcodeEngine.scanner = Nothing

    Private _formValidator As FormValidator
    Private _printerControl As PrinterControl

    Private _tagManager As TagManager

    Private CurrentRun As PrintRun

    Private _currentLevel As PrintingLevel = PrintingLevel.Idle
    Private _runMode As RunModes

    ''' <summary>
    ''' VB starts Boolean fields at False and Integer fields such as _labelsPrinted at 0.
    ''' </summary>
    Private _isPrinting As Boolean
    Private _actionButton As Button

    Private CurrentPart As PartDetailRecord
    Private _labelsPrinted As Integer

    ''' <summary>
    ''' StateNone is -1, outside the 0-3 range of the other codes, so it can never be mistaken for a
    ''' real state.
    ''' </summary>
    Private Const StateNone As Integer = -1
    Private Const StateIdle As Integer = 0
    Private Const StatePrinting As Integer = 1
    Private Const StatePaused As Integer = 2
    Private Const StateDone As Integer = 3

    ''' <summary>
    ''' These fields are typed like MessageBox.Show's text, buttons, icon, default button and
    ''' options, with _dialogResult matching its return value.
    ''' </summary>
    Private _messageText As String
    Private _messageButtons As MessageBoxButtons
    Private _messageIcon As MessageBoxIcon
    Private _messageDefaultButton As MessageBoxDefaultButton
    Private _messageOptions As MessageBoxOptions
    Private _dialogResult As DialogResult

#End Region

End Class
