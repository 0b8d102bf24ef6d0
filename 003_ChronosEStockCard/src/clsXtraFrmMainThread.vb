' Drives a background worker bound to one main form. The constructor creates the thread; Start
' sets the work event and starts it, and the worker calls CheckForm(True) each time the work event
' is set. Nothing here resets that event, so CheckForm(True) keeps running until Stop sets the
' stop event.
Imports System.Threading

Partial Public Class clsXtraFrmMainThread

    Private Delegate Sub CheckFormCallback()

    Private m_oIntelliStockForm As XtraFrmMain = Nothing
    Private m_oManualResetEvent As New ManualResetEvent(False)
    Private m_oManualResetEventSE As New ManualResetEvent(False)
    Private m_oThread As Thread = Nothing

#Region "Thread Initialization"
    ''' <summary>
    ''' The thread is created only here, so it can be started once; later Start calls only signal
    ''' it.
    ''' </summary>
    Public Sub New(ByRef frm As XtraFrmMain)
        m_oIntelliStockForm = frm
        m_oThread = New Thread(New ThreadStart(AddressOf ThreadFunc))
        m_oThread.Priority = ThreadPriority.Normal
    End Sub
#End Region

    Public Sub [Stop]()
        m_oManualResetEventSE.Set()
    End Sub

    Public Sub Start()
        If m_oThread.IsAlive Then
            ' Signal the worker thread to start
            '   doing its work.
            m_oManualResetEvent.Set()
        Else
            ' Signal the work, then start the thread so
            '   it can pick up the signal.
            m_oManualResetEvent.Set()
            m_oThread.Start()

        End If
    End Sub


    Private Sub ThreadFunc()
        Dim oEventArray() As WaitHandle = New WaitHandle() {m_oManualResetEventSE, m_oManualResetEvent}
        ' Polls the stop event without blocking; the stop event sits at index 0, so it wins when
        ' both events are set.
        While Not m_oManualResetEventSE.WaitOne(0)
            Select Case WaitHandle.WaitAny(oEventArray)
                Case 0
                Case 1
                    CheckForm(True)
                Case Else
                    CheckForm(False)
                    [Stop]()
            End Select
        End While

    End Sub

End Class
