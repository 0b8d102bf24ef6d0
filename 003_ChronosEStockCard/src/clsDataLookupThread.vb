' Runs one background data lookup for a screen. OnReceivedObject stores the calling form, the
' caller's DataSet and a lookup name, creates a new worker thread and calls Start. The worker
' waits on two manual-reset events, with the stop event first and the work event second. When the
' work event is set, it resets it and runs UpdateThrough, which picks a data class from the form's
' runtime type and the lookup name. On success the caller's DataSet is refilled with a copy of the
' single result table, and OnJobDone is raised on the worker thread.
Imports System.Data.SqlClient
Imports System.Threading

Public Class clsDataLookupThread

    ''' <summary>
    ''' The form that asked for the lookup; UpdateThrough only compares its runtime type.
    ''' </summary>
    Private m_oTreeActiveNode As Object = Nothing
    ''' <summary>
    ''' Work signal; it is manual-reset, so it stays set until ThreadFunc resets it.
    ''' </summary>
    Private m_oManualResetEvent As New ManualResetEvent(False)
    ''' <summary>
    ''' The stop event is never reset, so once Stop has been called, every later thread of this
    ''' instance leaves its loop at once.
    ''' </summary>
    Private m_oManualResetEventSE As New ManualResetEvent(False)
    ''' <summary>
    ''' Replaced by each OnReceivedObject call; Start reads IsAlive on it, so OnReceivedObject must
    ''' run before Start.
    ''' </summary>
    Private m_oThread As Thread = Nothing
    Private m_sLookUpName As String = String.Empty
    ''' <summary>
    ''' The caller's own DataSet; UpdateThrough clears and refills its tables, so the caller sees
    ''' the result in the object it passed in.
    ''' </summary>
    Private m_oDs As DataSet = Nothing
    ''' <summary>
    ''' Raised synchronously on the worker thread, so handlers that touch controls must marshal to
    ''' the UI thread themselves.
    ''' </summary>
    Public Event OnJobDone(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>The lookups a screen asks for, by the names the screens pass to OnReceivedObject.</summary>
    Private Const gcsSALES_ORDER_DETAIL As String = "TxNList"
    Private Const gcsSALES_PICKING_DETAIL As String = "GetSalesPickings"
    Private ReadOnly gcsSALES_INVOICE_DETAIL As String = Constants.Table5

    ''' <summary>The connection the lookups run on.</summary>
    Private ReadOnly Property gobjEx As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Public Sub Start()
        ' A Thread can be started only once, so a thread that is already running is only signalled
        ' again.
        If m_oThread.IsAlive Then
            ' Signal the worker thread to start
            '   doing its work.
            m_oManualResetEvent.Set()
        Else
            ' Start the thread, then signal it to work.  The
            '   event stays set until the worker picks it up.
            '
            ' We create the thread suspended, so we have to
            '   start it to get the thread up and running so
            '   it can listen for our signal to work.
            m_oThread.Start()
            m_oManualResetEvent.Set()
        End If
    End Sub

    Public Sub [Stop]()
        m_oManualResetEventSE.Set()
    End Sub


    Private Sub ThreadFunc()
        Dim oEventArray() As WaitHandle = New WaitHandle() {m_oManualResetEventSE, m_oManualResetEvent}
        ' WaitOne(0) polls the stop event without blocking, so the loop ends once Stop has set it
        ' and the current wait has returned.
        While Not m_oManualResetEventSE.WaitOne(0)
            ' WaitAny returns the lowest index among the set handles, so stop wins over work: if
            ' both are set it returns 0 and the loop exits without another lookup.
            Select Case WaitHandle.WaitAny(oEventArray)
                Case 0
                Case 1
                    ' Resetting before the lookup means a Start that arrives during UpdateThrough
                    ' sets the event again and causes one more pass instead of being lost.
                    m_oManualResetEvent.Reset()
                    UpdateThrough()
                Case Else
                    [Stop]()
            End Select
        End While

    End Sub

    Private Sub UpdateThrough()

        ' No form or a blank name returns without raising OnJobDone.
        If m_oTreeActiveNode Is Nothing Then Exit Sub

        If m_sLookUpName.Trim() = String.Empty Then Return

        If m_oTreeActiveNode.GetType() Is My.Forms.XtraFrmNewSalesOrder.GetType() Then
            Dim clstSCol As New clsNewSalesOrder(gobjEx)
            Dim ds As DataSet = Nothing
            ' A name that is not this form's constant matches no Case, and no event fires.
            Select Case m_sLookUpName
                Case gcsSALES_ORDER_DETAIL

                    ds = GetSalesOrderDetail(clstSCol, New clsNewSalesOrder.SearchSalesOrderCriteria())
                    ' A Nothing or table-less result leaves the caller's DataSet unchanged and
                    ' raises no event.
                    If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
                        m_oDs.Tables.Clear()
                        ' Copy is needed because a DataTable can belong to only one DataSet, and
                        ' the original still belongs to ds.
                        m_oDs.Tables.Add(ds.Tables("tblSalesOrderDetail").Copy)
                        RaiseEvent OnJobDone(Me, New EventArgs)
                    End If
            End Select

        ElseIf m_oTreeActiveNode.GetType() Is My.Forms.XtraFrmNewPickingList.GetType() Then
            Dim clstSCol As New clsNewSalesPicking(gobjEx)
            Dim ds As DataSet = Nothing
            Select Case m_sLookUpName
                Case gcsSALES_PICKING_DETAIL

                    ds = GetSalesPickingDetail(clstSCol, New clsNewSalesPicking.SearchSalesPickingCriteria())
                    If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
                        m_oDs.Tables.Clear()
                        m_oDs.Tables.Add(ds.Tables("tblSalesPickingDetail").Copy)
                        RaiseEvent OnJobDone(Me, New EventArgs)
                    End If
            End Select

        ElseIf m_oTreeActiveNode.GetType() Is My.Forms.XtraFrmInvoiceNo.GetType() Then
            Dim clstSCol As New clsNewSalesInvoice(gobjEx)
            Dim ds As DataSet = Nothing
            Select Case m_sLookUpName
                Case gcsSALES_INVOICE_DETAIL

                    ds = GetSalesInvoiceDetail(clstSCol, New clsNewSalesInvoice.SearchSalesInvoiceCriteria())
                    If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
                        m_oDs.Tables.Clear()
                        m_oDs.Tables.Add(ds.Tables("tblSalesInvoiceRegistration").Copy)
                        RaiseEvent OnJobDone(Me, New EventArgs)
                    End If
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Passes the global company ID and the criteria to the data object, and returns Nothing when
    ''' there is no object.
    ''' </summary>
    Private Function GetSalesOrderDetail(ByRef clsSO As clsNewSalesOrder, ByRef criteria As clsNewSalesOrder.SearchSalesOrderCriteria) As DataSet
        Dim ds As DataSet = Nothing
        If clsSO IsNot Nothing Then
            ds = clsSO.GetSalesOrderDetail(gintCompanyID, criteria)
        End If
        Return ds
    End Function

    Private Function GetSalesPickingDetail(ByRef clsSP As clsNewSalesPicking, ByRef criteria As clsNewSalesPicking.SearchSalesPickingCriteria) As DataSet
        Dim ds As DataSet = Nothing
        If clsSP IsNot Nothing Then
            ds = clsSP.GetSalesPickingDetail(gintCompanyID, criteria)
        End If
        Return ds
    End Function

    Private Function GetSalesInvoiceDetail(ByRef clsSI As clsNewSalesInvoice, ByRef criteria As clsNewSalesInvoice.SearchSalesInvoiceCriteria) As DataSet
        Dim ds As DataSet = Nothing
        If clsSI IsNot Nothing Then
            ds = clsSI.GetSalesInvoiceDetail(gintCompanyID, criteria)
        End If
        Return ds
    End Function



    ''' <summary>
    ''' Fields are overwritten, not queued, so the worker reads whichever form, DataSet and name
    ''' were stored last.
    ''' </summary>
    Public Sub OnReceivedObject(ByRef frm As Object, ByRef ds As DataSet, ByVal lookup_name As String)
        m_oTreeActiveNode = frm
        m_oThread = New Thread(New ThreadStart(AddressOf ThreadFunc))
        m_oThread.Priority = ThreadPriority.Normal
        m_oDs = ds
        m_sLookUpName = lookup_name
        ' The fields are set before Start so the worker finds them in place when the signal
        ' arrives.
        Me.Start()
    End Sub


End Class
