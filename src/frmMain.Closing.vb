' On a form close that no handler cancelled, disconnects the scanners and then asks ThreadManager
' to wait for threads, passing the printer and host controls.
Imports NorthernApex.Hardware
Imports NorthernApex.Serialization
Imports NorthernApex.System
Imports NorthernApex.Threading
Imports NorthernApex.Data
Imports NorthernApex.GalaxyTRACK.AIM
Imports GalaxyTrack.AIM.LabelPrinter.Interface
Imports System.ComponentModel
Imports Westwind.Utilities
Imports NorthernApex.Zebra.BarcodeEngine
Imports GalaxyTrack.AIM.LabelPrinter.Services
Imports System.Windows.Forms.Design
Imports NorthernApex.GalaxyTRACK.AIM.RFID.Data
Imports NorthernApex.Zebra.BarcodeEngine.Data
Imports NorthernApex.RFID.EPCglobal.Gen_2.Data
Imports NorthernApex.RFID.EPCglobal.Gen_2
Imports NorthernApex.Core

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Raises FormClosing to any handlers; the steps below run only if none set e.Cancel.
        MyBase.OnFormClosing(e)
        ' A cancelled close returns here, so the scanners stay connected and no wait for threads
        ' happens.
        If e.Cancel Then Return

        DisconnectScanners()

        ' Runs only after DisconnectScanners returns, with a 15000 timeout value.
        ThreadManager.Instance.WaitForThreads(15000, _printerControl, _hostControl)

    End Sub

End Class
