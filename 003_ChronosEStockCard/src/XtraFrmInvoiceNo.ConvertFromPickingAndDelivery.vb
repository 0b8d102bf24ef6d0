' Turns a selected sales picking or delivery order into a new, unsaved invoice on this form, and
' loads an existing invoice for read-only viewing. InitConvertFromData picks a converter from
' ConvertInfo.FromType. The converter refuses sales orders that were already converted, records
' the source in ConvertInfo, and fetches master and detail DataSets through the source module's
' class. It then resets the master's identity fields and passes both sets to PopulateTxnMasterData
' and PopulateTxnDetailData. Detail rows are numbered from intTxnNoColIndex, which is advanced by
' reference, so numbering carries on across loads. dsTransaction must already hold a table 0 with
' the needed columns, because every entry point builds its key row from it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraGrid.Columns
Imports Chronos.Shared.ProductConversion
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraWizard
Imports Chronos.Shared.Components
Imports DevExpress.XtraRichEdit
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports eStockCardCustomReport

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Transcation From Other Module"
    ''' <summary>
    ''' Used here only as a schema template: NewRow on table 0 builds detached key rows for the
    ''' converters and the viewer, and none of these rows is added to the table.
    ''' </summary>
    Dim dsTransaction As DataSet
    ''' <summary>
    ''' Running line number for detail rows; GiveNumberToEachMasterRow advances it by reference, so
    ''' each load continues from where the previous one stopped.
    ''' </summary>
    Dim intTxnNoColIndex As Integer

    ''' <summary>
    ''' Identifies the invoice loaded by InitScreenMode; a revision of -1 stops the load.
    ''' </summary>
    Dim intTxnRevision As Integer
    Dim strTxnNumber As String
    ''' <summary>
    ''' Written into the CreatedBy column of every converted master row, replacing the source
    ''' document's creator.
    ''' </summary>
    Dim DefaultCreatedBy As String

    ''' <summary>
    ''' Builds invoice data from a sales picking row; CInt on the revision column throws if that
    ''' cell is DBNull.
    ''' </summary>
    Protected Sub GetConvertSalesPickingToInvoice(ByVal SelectedRow As DataRow)
        Dim FromTxnNo As String = SelectedRow(clsSalesPickModule.DBCol_SalesPicking.PickNo).ToString
        Dim FromRevNo As Integer = CInt(SelectedRow(clsSalesPickModule.DBCol_SalesPicking.RevisionNumber))
        Dim SONo As String = SelectedRow(clsDeliveryOrderModule.DBCol_SalesDeliveryOrderForSales.DBColSONO).ToString
        Dim SearchInvoiceBy As String = ""
        Dim ds As DataSet
        ' The duplicate check runs only when the row carries a sales order number; on a hit the
        ' method exits before ConvertInfo is touched, so ConvertInfo keeps its earlier values.
        If SONo.Trim <> String.Empty Then
            Dim strSearchLockPickingTxnNo As String = String.Empty
            If SalesComm.IsSalesOrderBeenConvertToBefore(ProgID, UserID, SONo, clsDeliveryOrderModule.DBCol_SalesDeliveryOrderForSales.DBColInvoiceNumber, strSearchLockPickingTxnNo) = True Then
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    "Sales Order No : " & SONo & vbNewLine & _
                                    "has been convert to " & clsII_MultiUOM.TxnModuleMain.PickingName & " : " & strSearchLockPickingTxnNo & vbNewLine & _
                                    "Sales Module Convert Function does not support convert to multi picking.", _
                                    My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' ConvertInfo is filled before the revision check, so a row with revision -1 still records
        ' its source even though nothing is loaded.
        ConvertInfo.AlreadyConvert = False
        ConvertInfo.StrSONO = SONo
        ConvertInfo.FromTxnNo = FromTxnNo
        ConvertInfo.FromRevNo = FromRevNo
        ConvertInfo.FromType = TxnParentGroup
        ConvertInfo.ToType = clsInvoiceModule.TxnModuleMain.ReportName

        If FromRevNo <> -1 Then
            ' A blank picking number also leaves the form unloaded after ConvertInfo was set.
            If FromTxnNo.Trim.Equals(String.Empty) Then Exit Sub
            Dim delOrder As New clsNewSalesPicking(ProgID)
            Dim GetTxnCriteria As New clsNewSalesPicking.GetTxnCriteria
            GetTxnCriteria.strPickingNo = FromTxnNo
            GetTxnCriteria.intRevTxnNo = FromRevNo
            GetTxnCriteria.strSONO = SONo
            GetTxnCriteria.strType = clsInvoiceModule.TxnModuleMain.PickingName
            ds = delOrder.GetTransactionMasterConvertToInvoice(GetTxnCriteria)

            If Not ds Is Nothing Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' These resets make the copied master look like a new document: no invoice
                        ' number yet, the default creator, today's date and no ship date. They are
                        ' applied before PopulateTxnMasterData so the form shows them, and
                        ' InitNewTransactionValue runs only after the master is populated.
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.InvoiceNumber) = String.Empty
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.CreatedBy) = DefaultCreatedBy
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.txnDate) = Today
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.ShipDate) = System.DBNull.Value
                        cmbSearchBy.EditValue = SearchInvoiceBy
                        PopulateTxnMasterData(ds)
                        InitNewTransactionValue()
                    End If
                End If
            End If
            ' The detail set is fetched even when the master came back empty, using the same
            ' criteria object as the master query.
            Dim dtDetail As DataSet = delOrder.GetTransactionDetailConvertToInvoice(GetTxnCriteria)
            If Not dtDetail Is Nothing Then
                If dtDetail.Tables.Count > 0 Then
                    If dtDetail.Tables(0).Rows.Count > 0 Then
                        ' Rows are numbered before they reach the grid. For example, with
                        ' intTxnNoColIndex at 1 and three detail rows, the rows get 1, 2 and 3,
                        ' and the field ends at 4.
                        GiveNumberToEachMasterRow(dtDetail, intTxnNoColIndex)
                        PopulateTxnDetailData(dtDetail)
                    End If
                End If
            End If
            delOrder = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the picking converter but goes through clsNewSalesDeliveryOrder and
    ''' reads the ...ForSales column names. Its alert quotes the invoice number returned by the
    ''' duplicate check.
    ''' </summary>
    Protected Sub GetConvertSalesDeliveryOrderToInvoice(ByVal SelectedRow As DataRow)
        Dim FromTxnNo As String = SelectedRow(clsSalesPickModule.DBCol_SalesPickingForSales.DBColPickNo).ToString
        Dim FromRevNo As Integer = CInt(SelectedRow(clsSalesPickModule.DBCol_SalesPickingForSales.DBColTxnRevision))
        Dim SONo As String = SelectedRow(clsDeliveryOrderModule.DBCol_SalesDeliveryOrderForSales.DBColSONO).ToString
        Dim SearchInvoiceBy As String = ""
        Dim ds As DataSet
        If SONo.Trim <> String.Empty Then
            Dim strSearchLockInvTxnNo As String = String.Empty
            If SalesComm.IsSalesOrderBeenConvertToBefore(ProgID, UserID, SONo, clsDeliveryOrderModule.DBCol_SalesDeliveryOrderForSales.DBColInvoiceNumber, strSearchLockInvTxnNo) = True Then
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    "Sales Order No : " & SONo & vbNewLine & _
                                    "has been convert to " & clsII_MultiUOM.TxnModuleMain.InvoiceName & " : " & strSearchLockInvTxnNo & vbNewLine & _
                                    "Sales Module Convert Function does not support convert to multi invoice.", _
                                    My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ConvertInfo.AlreadyConvert = False
        ConvertInfo.StrSONO = SONo
        ConvertInfo.FromTxnNo = FromTxnNo
        ConvertInfo.FromRevNo = FromRevNo
        ConvertInfo.FromType = TxnParentGroup
        ConvertInfo.ToType = clsInvoiceModule.TxnModuleMain.ReportName

        If FromRevNo <> -1 Then
            If FromTxnNo.Trim.Equals(String.Empty) Then Exit Sub
            Dim pickOrder As New clsNewSalesDeliveryOrder(ProgID)
            Dim GetTxnCriteria As New clsNewSalesDeliveryOrder.GetTxnCriteria
            GetTxnCriteria.strDoNo = FromTxnNo
            GetTxnCriteria.intRevTxnNo = FromRevNo
            ' Unlike the picking path, the type sent with the criteria is the invoice report name
            ' rather than a picking name.
            GetTxnCriteria.strType = clsInvoiceModule.TxnModuleMain.ReportName
            GetTxnCriteria.strSONO = SONo
            ds = pickOrder.GetTransactionMasterConvertToInvoice(GetTxnCriteria)

            If Not ds Is Nothing Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.InvoiceNumber) = String.Empty
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.CreatedBy) = DefaultCreatedBy
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.txnDate) = Today
                        ds.Tables(0).Rows(0)(clsDeliveryOrderModule.DBCol_DeliveryOrder.ShipDate) = System.DBNull.Value
                        cmbSearchBy.EditValue = SearchInvoiceBy
                        PopulateTxnMasterData(ds)
                        InitNewTransactionValue()
                    End If
                End If
            End If

            ' As in the picking path, the detail load does not depend on the master load
            ' succeeding.
            Dim dtDetail As DataSet = pickOrder.GetTransactionDetailConvertToInvoice(GetTxnCriteria)
            If Not dtDetail Is Nothing Then
                If dtDetail.Tables.Count > 0 Then
                    If dtDetail.Tables(0).Rows.Count > 0 Then
                        GiveNumberToEachMasterRow(dtDetail, intTxnNoColIndex)
                        PopulateTxnDetailData(dtDetail)
                    End If
                End If
            End If
            pickOrder = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes consecutive numbers into COMN_COL_NO of table 0 and skips rows in the Deleted state,
    ''' whose fields cannot be written. Because currentrow is ByRef, the caller's counter ends one
    ''' past the last number given. For example, if the counter starts at 5 and one of three rows is
    ''' deleted, the rows get 5 and 6 and the counter ends at 7. A null DataSet, no tables or zero
    ''' rows leave everything unchanged.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In ds.Tables(0).Rows
                        If row.RowState <> DataRowState.Deleted Then
                            row(clsDeliveryOrderModule.DBCOL_DEL_ORDER.COMN_COL_NO) = currentrow
                            currentrow = currentrow + 1
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Calls Cal_Line_Total once per grid row, focusing that row first; focus is left on the last
    ''' row afterwards. Nothing happens on an empty grid.
    ''' </summary>
    Protected Sub CallCalculateLineTotal()
        If gv.RowCount > 0 Then
            For index As Integer = 0 To gv.RowCount - 1
                gv.FocusedRowHandle = index
                Call Cal_Line_Total()
            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Acts only while ConvertInfo.AlreadyConvert is False. It builds a detached key row holding
    ''' the sales order number, source number and revision under the column names the chosen
    ''' converter reads, then calls that converter. A FromType matching none of the three cases does
    ''' nothing.
    ''' </summary>
    Public Sub InitConvertFromData()
        If ConvertInfo.AlreadyConvert = False Then
            Select Case ConvertInfo.FromType
                ' A delivery-order source is passed to GetConvertSalesOrderToInvoice with DONo and
                ' revTxnNo keys.
                Case clsDeliveryOrderModule.TxnModuleMain.ReportName
                    ConvertInfo.ToType = clsInvoiceModule.TxnModuleMain.ReportName
                    Dim rowSalesOrder As DataRow = dsTransaction.Tables(0).NewRow()
                    rowSalesOrder(clsDeliveryOrderModule.DBCol_DeliveryOrder.SONO) = ConvertInfo.StrSONO
                    rowSalesOrder(clsDeliveryOrderModule.DBCol_DeliveryOrder.DONo) = ConvertInfo.FromTxnNo
                    rowSalesOrder(clsDeliveryOrderModule.DBCol_DeliveryOrder.revTxnNo) = ConvertInfo.FromRevNo
                    Call GetConvertSalesOrderToInvoice(rowSalesOrder)
                Case clsSalesPickModule.TxnModuleMain.ReportName
                    ' ToType set here is overwritten inside GetConvertSalesPickingToInvoice, which
                    ' sets it to the invoice report name and FromType to TxnParentGroup.
                    ConvertInfo.ToType = clsDeliveryOrderModule.TxnModuleMain.ReportName
                    Dim rowDeliveryOrder As DataRow = dsTransaction.Tables(0).NewRow()
                    rowDeliveryOrder(clsDeliveryOrderModule.DBCol_DeliveryOrder.SONO) = ConvertInfo.StrSONO
                    rowDeliveryOrder(clsSalesPickModule.DBCol_SalesPicking.PickNo) = ConvertInfo.FromTxnNo
                    rowDeliveryOrder(clsSalesPickModule.DBCol_SalesPicking.RevisionNumber) = ConvertInfo.FromRevNo
                    Call GetConvertSalesPickingToInvoice(rowDeliveryOrder)
                Case clsInvoiceModule.TxnModuleMain.ReportName
                    ConvertInfo.ToType = clsInvoiceModule.TxnModuleMain.ReportName
                    ' An invoice FromType is routed to the delivery-order converter, with the key
                    ' values stored under the picking column names.
                    Dim rowInvoice As DataRow = dsTransaction.Tables(0).NewRow()
                    rowInvoice(clsDeliveryOrderModule.DBCol_DeliveryOrder.SONO) = ConvertInfo.StrSONO
                    rowInvoice(clsSalesPickModule.DBCol_SalesPicking.PickNo) = ConvertInfo.FromTxnNo
                    rowInvoice(clsSalesPickModule.DBCol_SalesPicking.RevisionNumber) = ConvertInfo.FromRevNo
                    Call GetConvertSalesDeliveryOrderToInvoice(rowInvoice)
            End Select

        End If
    End Sub

#Region "View, Edit, Delete Transaction from other module"

    ''' <summary>
    ''' Does anything only in View mode: it loads the invoice named by InitScreenInfo and then
    ''' disables the controls. The number and revision are stored in the fields before being
    ''' checked, so a blank number or revision -1 exits with the fields already changed.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = EStockCard.ScreenMode.View Then
            If InitScreenInfo Is Nothing Then Exit Sub
            strTxnNumber = InitScreenInfo.TxnNo
            intTxnRevision = InitScreenInfo.RevTxnNo
            If strTxnNumber.Trim = String.Empty Then Exit Sub
            If intTxnRevision = -1 Then Exit Sub

            Dim rowInit As DataRow = dsTransaction.Tables(0).NewRow()
            rowInit(clsInvoiceModule.DBCOL_ST_IV.TXN_NO) = strTxnNumber
            rowInit(clsInvoiceModule.DBCOL_ST_IV.COMM_REV_TXN_NO) = intTxnRevision
            ' The sales order number is looked up through SalesComm with the invoice function code
            ' and the revision passed as a string.
            rowInit(clsInvoiceModule.DBCOL_ST_IV.COMM_SO_NO) = SalesComm.GetSOForParticularTxn(ProgID, clsInvoiceModule.c_Func, intTxnRevision.ToString)
            Call GetTxnMasterRow(rowInit) 'to populate Txn Data
            ' The key row was never added to dsTransaction, so dropping it here leaves the table
            ' unchanged.
            rowInit = Nothing
            Call EnableControl(False)
        End If
    End Sub
#End Region

End Class
