' Confirms sales delivery orders in the database and holds the data shapes the delivery order
' screen uses. ConfirmTxn opens the shared _DB connection and starts a server-side transaction
' with a "Begin tran" batch. It then runs three steps in order (master/detail update, picking
' balance update, serial-number balance update) and commits only if all three succeed.
' UpdatePicking stamps undelivered picking detail lines with a delivery order number and posts
' each line's base quantity back to the sales order through UpdateDeliveryQtyToSalesOrder. When no
' picking rows are found, it posts from the sales order's own detail lines instead. Both methods
' stop at the first failed step.
Imports Chronos.EStockCard.clsDataAccess
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports
Imports System.Data.SqlClient

Partial Public Class clsNewSalesDeliveryOrder

    ''' <summary>
    ''' Connection holder that ConfirmTxn opens, attaches to its command and closes, and that
    ''' UpdatePicking passes to UpdateDeliveryQtyToSalesOrder. It must be set before ConfirmTxn
    ''' runs, because the Finally block calls CloseDB on it.
    ''' </summary>
    Private _DB As DBsetting

    ''' <summary>
    ''' Search filter values. strInvoiceNo and strSOReturnNo start as Nothing, while the other text
    ''' fields start as empty strings. The two date bounds start at DateTime.MinValue until
    ''' assigned.
    ''' </summary>
    Public Class SearchSalesDeliveryOrderCriteria
        Public strSoNo As String = String.Empty
        Public strDoNo As String = String.Empty
        Public strInvoiceNo As String
        Public strSOReturnNo As String
        Public strCustomer As String = String.Empty
        Public strStatus As String = String.Empty
        Public CustomerName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As DateTime
        Public TxnDateTo As DateTime
        Public ModUser As String = String.Empty
        Public SalesPerson As String = String.Empty

    End Class


#Region "Sales Delivery Order Structure"
    Public Structure SalesDeliveryOrderMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure
    Public Structure SalesDeliveryOrderRevRelTable
        Public strRevisionNo As String
        Public strStatus As String
        Public dtTxnDate As Date
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As Date
        Public bMultipleCust As Boolean
        Public MultipleSoNo As String
        Public strCustCode As String
        Public strCustName As String
        Public strBillTo As String
        Public strContact As String
        Public strTelNo As String
        Public strFaxNo As String
        Public strCustPoNo As String
        Public strPayTerm As String
        Public strSalesRep As String
        Public strCurrency As String
        Public strShipTo As String
        Public bShipToSame As Boolean
        Public strRemark As String
        Public DeliveryDate As Date
        Public intCompanyID As Integer

        Public strReserveCol1 As String
        Public strReserveCol2 As String
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public strReserveCol6 As String
        Public strReserveCol7 As String
        Public strReserveCol8 As String
        Public dtReserveCol9 As Date
        Public dtReserveCol10 As Date
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String

    End Structure

    ''' <summary>
    ''' Declared as a class, not a structure, so instances are shared by reference. Qty, ReserveCol1
    ''' and ReserveCol2 start at 0, and MoreDesc starts empty.
    ''' </summary>
    Public Class SalesDeliveryOrderRevRelDetailTable

        Public intIdx As Integer
        Public RevTxnNo As Integer
        Public ItemCode As String
        Public ItemDesc As String
        Public Qty As Double = 0
        Public UOM As String
        Public SerialNo As String
        Public BatchNo As String
        Public LotNo As String
        Public Packing As String
        Public ExpiryDate As Date
        Public ProduceDate As Date
        Public ReserveCol1 As Double = 0
        Public ReserveCol2 As Double = 0
        Public ReserveCol3 As String
        Public ReserveCol4 As String
        Public ReserveCol5 As String
        Public CompanyID As Integer
        Public MoreDesc As String = String.Empty

    End Class
    Public Structure GetTxnCriteria
        Public strDoNo As String
        Public strSONO As String
        Public intRevTxnNo As Integer
        Public strType As String
    End Structure

#End Region
    ''' <summary>
    ''' The first Fill runs whatever CommandText m_sqlcommand holds on entry, so the caller must
    ''' load the picking-order SELECT first. The same command and adapter are then reused, and their
    ''' CommandText, SelectCommand and parameters are overwritten, so the caller sees them changed
    ''' afterwards. Returns True when no picking table comes back and False at the first failed
    ''' update.
    ''' </summary>
    Public Function UpdatePicking(ByRef _ConfirmInfo As ConfirmInfo, ByVal so_no As String, ByRef m_sqlcommand As System.Data.SqlClient.SqlCommand, ByRef dsAllPickingNo As DataSet, ByRef m_sqlAdapter As SqlDataAdapter) As Boolean
        Dim bOK As Boolean = True
        m_sqlAdapter.SelectCommand = m_sqlcommand
        ' Fill adds rows to the caller's dataset under this table name, which is why the table is
        ' read back from dsAllPickingNo rather than returned.
        m_sqlAdapter.Fill(dsAllPickingNo, "New_Sales_Picking_Order")
        If dsAllPickingNo Is Nothing Then Return True
        If Not dsAllPickingNo.Tables.Contains("New_Sales_Picking_Order") Then Return True

        If dsAllPickingNo.Tables("New_Sales_Picking_Order").Rows.Count > 0 Then

            For Each _dr1 As DataRow In dsAllPickingNo.Tables("New_Sales_Picking_Order").Rows

                If _dr1.RowState <> DataRowState.Deleted Then

                    Dim ds As New DataSet
                    ' This detail query is keyed by _ConfirmInfo.intRevTxnNo and filters on
                    ' Delivery_DONo is null, so lines stamped while handling one picking row are
                    ' not returned again for the next. For example, with two picking rows and
                    ' three open lines, the first pass stamps all three and the second pass finds
                    ' none.
                    m_sqlcommand.CommandText = "SELECT * FROM New_Sales_Picking_Order_Detail where PickingNo=" & _ConfirmInfo.intRevTxnNo & " and Delivery_DONo is null and (RelId is not null)"
                    m_sqlAdapter.SelectCommand = m_sqlcommand
                    m_sqlAdapter.Fill(ds, "picking_detail")
                    If Not ds Is Nothing Then
                        If ds.Tables.Contains("picking_detail") Then
                            For Each _dr2 As DataRow In ds.Tables("picking_detail").Rows
                                If _dr2.RowState <> DataRowState.Deleted Then
                                    m_sqlcommand.CommandText = "update new_sales_picking_order_detail set Delivery_DONo = @DONo where PickingNo=" & _ConfirmInfo.intRevTxnNo & " and IDX = @IDX;"
                                    ' The command is reused for every line, so old parameters are
                                    ' cleared before the new ones are added.
                                    m_sqlcommand.Parameters.Clear()

                                    m_sqlcommand.Parameters.Add("@Qty", SqlDbType.Float).Value = _dr2("Qty").ToString
                                    ' The delivery number comes from the outer picking row, while
                                    ' the line is matched by that detail's own IDX.
                                    m_sqlcommand.Parameters.Add("@DONo", SqlDbType.NVarChar).Value = _dr1("Delivery_OrderTxnno").ToString
                                    m_sqlcommand.Parameters.Add("@IDX", SqlDbType.Int).Value = _dr2("IDX")
                                    Dim iRes As Integer = m_sqlcommand.ExecuteNonQuery
                                    ' A failure returns at once without undoing the lines already
                                    ' stamped or posted here. Any rollback is left to the
                                    ' transaction the caller runs on this command's connection.
                                    If iRes < 0 Then
                                        bOK = False
                                        Return bOK
                                    Else

                                        'update delivery 
                                        If Not UpdateDeliveryQtyToSalesOrder(_DB, _ConfirmInfo, _dr2("Ref_IDX"), _dr2("ItemCode").ToString, _dr2("QtyBase"), _ConfirmInfo.intCompanyID, so_no, False) Then
                                            bOK = False
                                            Return bOK
                                        End If

                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        Else 'everything come out from sales order
            ' No picking rows means the delivery is taken straight from the sales order. This
            ' branch reads that revision's detail lines that are released (RelId set) but not yet
            ' delivered, and posts each QtyBase the same way the picking branch does, with the
            ' same False final argument.
            Dim ds As New DataSet
            m_sqlcommand.CommandText = "SELECT Ref_IDX, itemcode,qtyBase from sales_order_rev_rel_detail where soRevTxnNo=" & _ConfirmInfo.intRevTxnNo & " and (RelId is not null and delivery_DONo is null)"
            m_sqlAdapter.SelectCommand = m_sqlcommand
            m_sqlAdapter.Fill(ds, "Delivery_detail")
            If Not ds Is Nothing Then
                If ds.Tables.Contains("Delivery_detail") Then
                    For Each dr As DataRow In ds.Tables("Delivery_detail").Rows
                        If dr.RowState <> DataRowState.Deleted Then
                            If Not UpdateDeliveryQtyToSalesOrder(_DB, _ConfirmInfo, dr("Ref_IDX"), dr("ItemCode").ToString, dr("QtyBase"), _ConfirmInfo.intCompanyID, so_no, False) Then
                                bOK = False
                                Return bOK
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Return bOK
    End Function


    ''' <summary>
    ''' Only "SalesDeliveryOrder" (the screen's type) does any work; any other strType returns False
    ''' without touching the database.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        ' bAns stays False unless the delivery order case runs every step through the commit.
        Dim bAns As Boolean = False
        Dim m_sqlcommand As SqlClient.SqlCommand = Nothing
        Dim strMsg As StringBuilder = Nothing
        Try
            m_sqlcommand = New SqlClient.SqlCommand
            strMsg = New StringBuilder
            Select Case _ConfirmInfo.strType
                Case "SalesDeliveryOrder"
                    _DB.OpenDB()
                    m_sqlcommand.Connection = _DB.DBConnection

                    ' The transaction is opened as T-SQL on the connection, not through a
                    ' SqlTransaction object. The three helpers receive only _ConfirmInfo, so their
                    ' work falls inside this transaction only if they run on this same _DB
                    ' connection.
                    m_sqlcommand.CommandText = "Begin tran"
                    m_sqlcommand.ExecuteNonQuery()

                    'Update Master Detail
                    If Not UpdateDeliveryOrderTxnTable(_ConfirmInfo) Then
                        m_sqlcommand.CommandText = "rollback tran"
                        m_sqlcommand.ExecuteNonQuery()
                        Return False
                    End If

                    'update Both Delivery Qty  and Picking by Qty
                    If Not UpdateBalToDeliveryToPicking2(_ConfirmInfo) Then
                        m_sqlcommand.CommandText = "rollback tran"
                        m_sqlcommand.ExecuteNonQuery()
                        Return False
                    End If
                    If Not UpdateBalToDeliveryUsingSerialNo(_ConfirmInfo) Then
                        m_sqlcommand.CommandText = "rollback tran"
                        m_sqlcommand.ExecuteNonQuery()
                        Return False
                    End If
                    'commit
                    m_sqlcommand.CommandText = "commit tran"
                    m_sqlcommand.ExecuteNonQuery()

                    bAns = True

            End Select

        Catch ex As Exception
            ' Connection is still Nothing if OpenDB threw before it was assigned, so no rollback
            ' is tried then. The @@trancount check avoids an error when the failure came before
            ' "Begin tran" or after an earlier rollback.
            If m_sqlcommand.Connection IsNot Nothing AndAlso m_sqlcommand.Connection.State = ConnectionState.Open Then
                m_sqlcommand.CommandText = "if @@trancount > 0 rollback tran"
                m_sqlcommand.ExecuteNonQuery()
            End If
            ' The exception is swallowed here and the method returns False, so callers learn only
            ' that the confirmation failed, not why.
            m_sqlcommand.Dispose()
            strMsg = Nothing
        Finally
            ' Runs on every path, including the early Return False exits and a strType that
            ' matches no case, so the connection is closed even when no database work was done.
            _DB.CloseDB()
        End Try

        Return bAns
    End Function


End Class
