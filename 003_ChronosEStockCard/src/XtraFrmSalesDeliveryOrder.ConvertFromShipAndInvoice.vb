' Turns an existing sales shipping or sales invoice document into a new, unsaved delivery order on
' this form. InitConvertFromData reads the shared ConvertFromInfo and builds a detached key row
' (sales order number, source transaction number, revision) from the first table of
' dtb_ConvertNew. It then dispatches on the source type to a conversion routine. The shipping and
' invoice routines first refuse an order already converted to a delivery order and record the
' source in ConvertFromInfo. They then load the source master into the form as a new record, and
' load its detail lines numbered on from currentrow.
#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI

#End Region

Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Enum Constant & Variables Declaration"
    ''' <summary>
    ''' Only the schema of its first table is used, as a template for key rows; the rows created
    ''' from it are never added to the table.
    ''' </summary>
    Private dtb_ConvertNew As DataSet
    ''' <summary>
    ''' Written into the create-user field of each converted master row.
    ''' </summary>
    Private strUserID As String
    ''' <summary>
    ''' Running line number shared across conversions; GiveNumberToEachMasterRow advances it by
    ''' reference, so starting at 1 with three detail rows leaves it at 4.
    ''' </summary>
    Private currentrow As Integer
#End Region

#Region " Control Box "
#End Region

#Region "Convert From Functions "

    ''' <summary>
    ''' SelectedRow must carry the fromTxnNo, fromRevNo and strSONO columns; CInt throws if
    ''' fromRevNo holds DBNull.
    ''' </summary>
    Protected Sub GetConvertSalesShippingToDeliveryOrder(ByVal SelectedRow As DataRow)

        Dim strshipno As String = SelectedRow.Item(xt_tp_sales_order_detail.col_fromTxnNo).ToString
        Dim intRevNo As Integer = CInt(SelectedRow.Item(xt_tp_sales_order_detail.col_fromRevNo))
        Dim strSONo As String = SelectedRow.Item(xt_tp_sales_order_master.col_strSONO).ToString

        ' A blank sales order number skips the duplicate-conversion check entirely.
        If strSONo.Trim <> String.Empty Then
            Dim astrType As String = String.Empty
            ' astrType comes back filled with the document type the order was already issued
            ' through, and is shown in the alert.
            If SalesComm.IsSalesOrderBeenConvertToBefore(strConnstring, objSalesOrderSetting, strSONo, "DO", astrType) Then
                Dim strMsg As String = "The following document " & strSONo & " of selection " & "have been already issued via : " & astrType & vbCrLf & " Converting of document not allowed!"
                XtraMessageBox.Show(LookAndFeel, strMsg, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' ConvertFromInfo is updated before the revision and number checks, so an early exit below
        ' still leaves it describing this source.
        ConvertFromInfo.AlreadyConvert = False
        ConvertFromInfo.StrSONO = strSONo
        ConvertFromInfo.FromTxnNo = strshipno
        ConvertFromInfo.FromRevNo = intRevNo

        ConvertFromInfo.FromType = "SS"
        ConvertFromInfo.ToType = "DO"

        If intRevNo <> -1 Then

            ' A blank shipping number stops here with nothing loaded into the form.
            If strshipno.Trim.Equals("") Then Exit Sub

            Dim criteriaset As clsNewSalesShip.GetTxnCriteria
            criteriaset = New clsNewSalesShip.GetTxnCriteria
            With criteriaset
                .strShipNo = strshipno
                .intRevTxnNo = intRevNo
                .strSONO = strSONo
                .strType = "SI"

            End With

            Dim Ship As clsNewSalesShip
            Ship = New clsNewSalesShip(strConnstring)
            Dim tempdtb As DataSet

            tempdtb = Ship.GetTransactionMaster(criteriaset)

            If tempdtb IsNot Nothing Then
                If tempdtb.Tables.Count > 0 Then
                    If tempdtb.Tables(0).Rows.Count > 0 Then
                        ' Clearing the number and resetting the audit fields makes the loaded
                        ' master behave as a new record: no number yet, created by the current
                        ' user today, no modifier.
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_invoice_master.col_strInvoiceNo) = String.Empty
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_invoice_master.col_createUserID) = strUserID
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_invoice_master.col_createDate) = Today
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_invoice_master.col_modifyUserID) = DBNull.Value

                        cmbSearchBy.EditValue = "Order No"
                        PopulateTxnMasterData(tempdtb)

                        ' Reached only when a master row was found; it runs after the master data
                        ' has been populated.
                        InitNewTransactionValue()
                    End If
                End If
            End If

            ' Details are fetched and loaded even when no master row came back above.
            Dim tempdtbitem As DataSet
            tempdtbitem = Ship.GetTransactionDetailConvertToDeliveryOrder(criteriaset)

            If tempdtbitem IsNot Nothing Then
                If tempdtbitem.Tables.Count > 0 Then
                    If tempdtbitem.Tables(0).Rows.Count > 0 Then

                        ' Numbering happens before population, so the grid receives line numbers
                        ' that continue from earlier conversions.
                        GiveNumberToEachMasterRow(tempdtbitem, currentrow)
                        PopulateTxnDetailData(tempdtbitem)
                    End If
                End If
            End If


            Ship = Nothing

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the shipping conversion. It differs in the criteria type code, the master fetch
    ''' method, and resetting the fields named for the delivery order master.
    ''' </summary>
    Protected Sub GetConvertSalesInvoiceToDeliveryOrder(ByVal SelectedRow As DataRow)
        Dim strInvoiceNo As String = SelectedRow.Item(xt_tp_sales_order_detail.col_fromTxnNo).ToString
        Dim intRevNo As Integer = CInt(SelectedRow.Item(xt_tp_sales_order_detail.col_fromRevNo))
        Dim strSONo As String = SelectedRow.Item(xt_tp_sales_order_master.col_strSONO).ToString

        If strSONo.Trim <> String.Empty Then
            Dim astrType As String = String.Empty
            If SalesComm.IsSalesOrderBeenConvertToBefore(strConnstring, objSalesOrderSetting, strSONo, "DO", astrType) Then
                Dim strMsg As String = "The following document " & strSONo & " of selection " & "have been already issued via : " & astrType & vbCrLf & " Converting of document not allowed!"
                XtraMessageBox.Show(LookAndFeel, strMsg, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ConvertFromInfo.AlreadyConvert = False
        ConvertFromInfo.StrSONO = strSONo
        ConvertFromInfo.FromTxnNo = strInvoiceNo
        ConvertFromInfo.FromRevNo = intRevNo

        ConvertFromInfo.FromType = "SI"
        ConvertFromInfo.ToType = "DO"

        If intRevNo <> -1 Then

            ' A blank invoice number stops here; ConvertFromInfo keeps the values just set.
            If strInvoiceNo.Trim.Equals("") Then Exit Sub

            Dim criteriaset As clsNewSalesInvoice.GetTxnCriteria
            criteriaset = New clsNewSalesInvoice.GetTxnCriteria
            With criteriaset
                .strInvoiceNo = strInvoiceNo
                .intRevTxnNo = intRevNo
                .strSONO = strSONo
                .strType = "SO"

            End With

            Dim salesInvoice As clsNewSalesInvoice
            salesInvoice = New clsNewSalesInvoice(strConnstring)
            Dim tempdtb As DataSet

            ' The master row returned is expected to carry the delivery order master columns reset
            ' below.
            tempdtb = salesInvoice.GetTransactionMasterToDeliveryOrder(criteriaset)

            If tempdtb IsNot Nothing Then
                If tempdtb.Tables.Count > 0 Then
                    If tempdtb.Tables(0).Rows.Count > 0 Then
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_delivery_order_master.col_strDONO) = String.Empty
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_delivery_order_master.col_createUserID) = strUserID
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_delivery_order_master.col_createDate) = Today
                        tempdtb.Tables(0).Rows(0)(xt_tp_sales_delivery_order_master.col_modifyUserID) = DBNull.Value

                        cmbSearchBy.EditValue = "Order No"
                        PopulateTxnMasterData(tempdtb)

                        InitNewTransactionValue()
                    End If
                End If
            End If

            Dim tempdtbitem As DataSet
            tempdtbitem = salesInvoice.GetTransactionDetailConvertToDeliveryOrder(criteriaset)

            If tempdtbitem IsNot Nothing Then
                If tempdtbitem.Tables.Count > 0 Then
                    If tempdtbitem.Tables(0).Rows.Count > 0 Then

                        GiveNumberToEachMasterRow(tempdtbitem, currentrow)
                        PopulateTxnDetailData(tempdtbitem)
                    End If
                End If
            End If

            ' The detail load runs whether or not a master row was found, as in the shipping
            ' conversion.
            salesInvoice = Nothing

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Numbers only the first table, skipping deleted rows. With currentrow 5 and rows added,
    ''' deleted, added, the live rows get 5 and 6 and currentrow ends at 7. A null or empty dataset
    ''' leaves currentrow unchanged.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If ds IsNot Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each drow As DataRow In ds.Tables(0).Rows
                        If drow.RowState <> DataRowState.Deleted Then
                            drow.Item(xt_tp_sales_delivery_order_detail.col_intNo) = currentrow
                            currentrow += 1
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when AlreadyConvert is True, and a FromType matching no case does nothing
    ''' either. Nothing here sets AlreadyConvert to True; the shipping and invoice routines reset it
    ''' to False.
    ''' </summary>
    Public Sub InitConvertFromData()
        If Not ConvertFromInfo.AlreadyConvert Then
            Select Case ConvertFromInfo.FromType
                Case "SO"
                    'From Sales Order To Delivery Order
                    ConvertFromInfo.ToType = "DO"

                    ' NewRow gives a detached row with the table's columns; each column assigned
                    ' here must exist in dtb_ConvertNew.Tables(0) or the assignment throws.
                    Dim drow As DataRow = dtb_ConvertNew.Tables(0).NewRow
                    drow.Item(xt_tp_sales_order_master.col_strSONO) = ConvertFromInfo.StrSONO
                    drow.Item(xt_tp_sales_order_detail.col_fromTxnNo) = ConvertFromInfo.FromTxnNo
                    drow.Item(xt_tp_sales_order_detail.col_fromRevNo) = ConvertFromInfo.FromRevNo

                    'Call Convert From Sales Order To Delivery Order
                    GetConvertSalesOrderToDeliveryOrder(drow)

                ' Same key-row construction as the sales order case, routed to the picking
                ' conversion.
                Case "SP"
                    'From Sales Picking To Delivery Order
                    ConvertFromInfo.ToType = "DO"

                    Dim drow As DataRow = dtb_ConvertNew.Tables(0).NewRow
                    drow.Item(xt_tp_sales_order_master.col_strSONO) = ConvertFromInfo.StrSONO
                    drow.Item(xt_tp_sales_order_detail.col_fromTxnNo) = ConvertFromInfo.FromTxnNo
                    drow.Item(xt_tp_sales_order_detail.col_fromRevNo) = ConvertFromInfo.FromRevNo

                    'Call Convert From Sales Picking To Delivery Order
                    GetConvertSalesPickingToDeliveryOrder(drow)

                ' Same key-row construction, routed to the packing conversion.
                Case "SK"
                    'From Sales Packing To Delivery Order
                    ConvertFromInfo.ToType = "DO"

                    Dim drow As DataRow = dtb_ConvertNew.Tables(0).NewRow
                    drow.Item(xt_tp_sales_order_master.col_strSONO) = ConvertFromInfo.StrSONO
                    drow.Item(xt_tp_sales_order_detail.col_fromTxnNo) = ConvertFromInfo.FromTxnNo
                    drow.Item(xt_tp_sales_order_detail.col_fromRevNo) = ConvertFromInfo.FromRevNo

                    'Call Convert From Sales Packing To Delivery Order
                    GetConvertSalesPackingToDeliveryOrder(drow)

                ' The key row supplies the sales order number, shipping number and revision that
                ' GetConvertSalesShippingToDeliveryOrder reads back from it.
                Case "SS"
                    'From Sales Shipping To Delivery Order
                    ConvertFromInfo.ToType = "DO"

                    Dim drow As DataRow = dtb_ConvertNew.Tables(0).NewRow
                    drow.Item(xt_tp_sales_order_master.col_strSONO) = ConvertFromInfo.StrSONO
                    drow.Item(xt_tp_sales_order_detail.col_fromTxnNo) = ConvertFromInfo.FromTxnNo
                    drow.Item(xt_tp_sales_order_detail.col_fromRevNo) = ConvertFromInfo.FromRevNo

                    'Call Convert From Sales Shipping To Delivery Order
                    GetConvertSalesShippingToDeliveryOrder(drow)

                ' The key row supplies the sales order number, invoice number and revision that
                ' GetConvertSalesInvoiceToDeliveryOrder reads back from it.
                Case "SI"
                    'From Sales Invoice To Delivery Order
                    ConvertFromInfo.ToType = "DO"

                    Dim drow As DataRow = dtb_ConvertNew.Tables(0).NewRow
                    drow.Item(xt_tp_sales_order_master.col_strSONO) = ConvertFromInfo.StrSONO
                    drow.Item(xt_tp_sales_order_detail.col_fromTxnNo) = ConvertFromInfo.FromTxnNo
                    drow.Item(xt_tp_sales_order_detail.col_fromRevNo) = ConvertFromInfo.FromRevNo

                    'Call Convert From Sales Invoice To Delivery Order
                    GetConvertSalesInvoiceToDeliveryOrder(drow)

            End Select
        End If
    End Sub
#End Region

End Class
