' Stand-in for the maker's threading helpers (RenleTro.Threading), written for this project from its callers.
Imports System.Threading

Namespace RenleTro.Threading

    ''' <summary>Starts background threads on behalf of an owner, and stops and waits for them.</summary>
    Public Class ThreadManager
        Public Shared ReadOnly Property Instance As New ThreadManager

        Private ReadOnly Started As New List(Of Tuple(Of Object, Thread, CancellationTokenSource))

        Public Function StartThread(Owner As Object, Name As String, Work As Action(Of CancellationToken)) As Thread
            Dim Cancel As New CancellationTokenSource
            Dim Worker As New Thread(Sub() Work(Cancel.Token)) With {.IsBackground = True, .Name = Name}
            SyncLock Started
                Started.Add(Tuple.Create(Owner, Worker, Cancel))
            End SyncLock
            Worker.Start()
            Return Worker
        End Function

        ''' <summary>Asks the owners' threads to stop and waits for them; False when one is still running at the limit.</summary>
        Public Function WaitForThreads(MillisecondsTimeout As Integer, ParamArray Owners() As Object) As Boolean
            Dim Deadline As Date = Date.UtcNow.AddMilliseconds(MillisecondsTimeout)
            Dim Mine As List(Of Tuple(Of Object, Thread, CancellationTokenSource))
            SyncLock Started
                Mine = Started.Where(Function(t) Owners.Contains(t.Item1)).ToList()
            End SyncLock
            For Each Entry In Mine
                Entry.Item3.Cancel()
            Next
            Dim AllStopped As Boolean = True
            For Each Entry In Mine
                Dim Remaining As Integer = CInt(Math.Max(0, (Deadline - Date.UtcNow).TotalMilliseconds))
                If Entry.Item2.Join(Remaining) Then
                    SyncLock Started
                        Started.Remove(Entry)
                    End SyncLock
                Else
                    AllStopped = False
                End If
            Next
            Return AllStopped
        End Function
    End Class

End Namespace
