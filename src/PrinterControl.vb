Imports System.Collections.Concurrent
Imports System.Threading
Imports RenleTro.Logger
Imports RenleTro.Threading

''' <summary>
''' Drives the printer through ZebraComm. Labels are queued; a worker sends them one at a time, waits for the
''' printer's answer (the EPC it encoded) and reports it. While the printer is not connected the worker retries
''' the connection, and queued labels are dropped.
''' </summary>
Public Class PrinterControl

    ''' <summary>
    ''' Reported through StatusChange: SetConnected gives Disconnected or Idle, and Work gives
    ''' Printing before each send and Idle after it.
    ''' </summary>
    Public Enum CtrlState
        Disconnected
        Idle
        Printing
    End Enum

    Public Delegate Sub ConnectionStatusChangedDelegate(Ctrl As PrinterControl, IsConnected As Boolean)
    Public Delegate Sub LabelPrintedDelegate(Ctrl As PrinterControl, Printed As Boolean, Epc As String)
    Public Delegate Sub PrintQueueEmptyDelegate(Ctrl As PrinterControl)
    Public Delegate Sub StatusChangeDelegate(Ctrl As PrinterControl, State As CtrlState)

    Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
    Public Event LabelPrinted As LabelPrintedDelegate
    Public Event PrintQueueEmpty As PrintQueueEmptyDelegate
    Public Event StatusChange As StatusChangeDelegate

    ''' <summary>
    ''' Shared with the caller, so a port set through CommsPort is used on the next TryConnect.
    ''' </summary>
    Private ReadOnly Config As ZebraConfig
    Private ReadOnly Comm As New ZebraComm
    ''' <summary>
    ''' SendZplObject adds from any thread, and only the Work thread takes items out.
    ''' </summary>
    Private ReadOnly Labels As New BlockingCollection(Of String)
    ''' <summary>
    ''' Serializes use of Comm between TryConnect, the send-and-reply step in Work, and
    ''' DisableComms.
    ''' </summary>
    Private ReadOnly CommLock As New Object
    Private CommsEnabled As Boolean
    ''' <summary>
    ''' The last state reported. Because it starts False, a first attempt that fails raises no
    ''' events, while a first success raises both.
    ''' </summary>
    Private WasConnected As Boolean
    Private Worker As Thread

    Public Sub New(Config As ZebraConfig)
        Me.Config = Config
        AddHandler Comm.ConnectionStatusChanged, Sub(sender, Connected) SetConnected(Connected)
    End Sub

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return Comm.IsConnected
        End Get
    End Property

    Public Property CommsPort As Integer
        Get
            Return Config.Port
        End Get
        Set(value As Integer)
            Config.Port = value
        End Set
    End Property

    Public Sub Connect()
        CommsEnabled = True
        TryConnect()
        ' The worker is started once; later calls, such as EnableComms, only set the flag and try
        ' the link again on the calling thread.
        If Worker Is Nothing Then Worker = ThreadManager.Instance.StartThread(Me, "PrinterControl", AddressOf Work)
    End Sub

    ''' <summary>Stops sending and closes the link; False when a label in flight held it past the timeout.</summary>
    Public Function DisableComms(MillisecondsTimeout As Integer) As Boolean
        ' Cleared before the lock is taken, so the worker neither sends further labels nor
        ' reconnects. If a send holds the lock past the timeout, the link stays open and the
        ' result is False; with a timeout of 0, that happens whenever the worker is mid-send.
        CommsEnabled = False
        If Not Monitor.TryEnter(CommLock, MillisecondsTimeout) Then Return False
        Try
            Comm.Disconnect()
        Finally
            Monitor.Exit(CommLock)
        End Try
        ' Comm's own event may also report the drop, and WasConnected makes sure it is reported
        ' only once.
        SetConnected(False)
        Return True
    End Function

    Public Sub EnableComms()
        Connect()
    End Sub

    Public Sub SendZplObject(Zpl As String)
        Labels.Add(Zpl)
    End Sub

    Private Sub TryConnect()
        SyncLock CommLock
            If Config.IsSerial Then
                Comm.ConnectSerial(Config.ComPort, Config.BaudRate)
            Else
                Comm.ConnectEthernet(Config.Host, Config.Port)
            End If
        End SyncLock
        SetConnected(Comm.IsConnected)
    End Sub

    Private Sub SetConnected(Connected As Boolean)
        ' Repeated reports of the same state raise nothing.
        If Connected = WasConnected Then Return
        WasConnected = Connected
        RaiseEvent ConnectionStatusChanged(Me, Connected)
        RaiseEvent StatusChange(Me, If(Connected, CtrlState.Idle, CtrlState.Disconnected))
    End Sub

    Private Sub Work(Cancel As CancellationToken)
        Do Until Cancel.IsCancellationRequested
            Dim Zpl As String = Nothing
            ' The 500 ms wait also sets the reconnect pace: while the queue is empty and comms are
            ' enabled, a new attempt is made about twice a second.
            If Not Labels.TryTake(Zpl, 500) Then
                If CommsEnabled AndAlso Not Comm.IsConnected Then TryConnect()
                Continue Do
            End If
            Dim Reply As String = Nothing
            ' A label taken while comms are disabled or the link is down is never sent.
            If CommsEnabled AndAlso Comm.IsConnected Then
                RaiseEvent StatusChange(Me, CtrlState.Printing)
                If Config.LogTraffic Then Log.Message(LogLevel.CommDataSent, "Sending: {0}", Zpl)
                SyncLock CommLock
                    If Comm.SendData(Zpl) Then Reply = Comm.GetReply()
                End SyncLock
            End If
            ' No reply with no usable link empties the queue and raises PrintQueueEmpty once. For
            ' example, with 3 labels queued and the printer gone, all 3 are dropped. A failed send
            ' or a missing reply on a live link reports LabelPrinted(False, "").
            If Reply Is Nothing AndAlso Not (CommsEnabled AndAlso Comm.IsConnected) Then
                While Labels.TryTake(Zpl)
                End While
                RaiseEvent PrintQueueEmpty(Me)
            Else
                RaiseEvent StatusChange(Me, CtrlState.Idle)
                RaiseEvent LabelPrinted(Me, Reply IsNot Nothing, If(Reply, ""))
            End If
        Loop
    End Sub

End Class
