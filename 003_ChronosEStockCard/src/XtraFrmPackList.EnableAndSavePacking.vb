' Controls the packing-list form's editing state and its save path. EnableControl maps the status
' text (NEW, CONFIRMED, PARTIAL CLOSE or CLOSED, VOIDED, or anything else) to command-button
' states and then calls EnableEntry, which toggles the header and detail entry controls and grid
' editing. IsSavedSalesPacking validates and auto-picks. It then builds master, revision and
' detail rows from the form and grid into a clsNewSalesPack and saves them. On success it copies
' the returned numbers back into form state and reapplies EnableControl. UpdateBackTOLHSList then
' syncs the lookup and left-hand transaction list. The two table-style routines lazily build the
' datasets behind the UOM dropdown and that list.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Chronos.EStockCard.clsNewSalesPack
Imports DevExpress.XtraGrid.Views.Grid
Imports Chronos.EStockCard.clsNewPurchaseRequisition
Imports DevExpress.XtraPrinting.Control

Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Defined Function/Subroutine"

    ''' <summary>
    ''' Lock True enables entry and False disables it, while Status only adjusts the revision box
    ''' and the voided-only controls.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        'process packing list entry's header
        MemoRemark.Enabled = Lock
        glkPackBy.Enabled = Lock
        ChkShipSameBill.Enabled = Lock

        ' This True does not last for CONFIRMED, because the next block also runs for any status
        ' other than NEW. EnableControl passes Lock False for CONFIRMED, so the revision box ends
        ' disabled.
        If Status = "CONFIRMED" Then
            txtRevision.Enabled = True
        End If

        ' With NEW the revision box keeps whatever state it already had. For every other status it
        ' follows Lock.
        If Status <> "NEW" Then
            txtRevision.Enabled = Lock
        End If

        ' This runs last so that a voided list ends with these controls off, whatever the lines
        ' above set. Any other status turns the clear and customer-form buttons back on.
        cmdShowCustForm.Enabled = (Status <> "VOIDED")
        cmdClear.Enabled = (Status <> "VOIDED")
        If Status = "VOIDED" Then
            txtRevision.Enabled = False
            ChkShipSameBill.Enabled = False
        End If

        'process packing list entry's detail
        dtTxnDate.Enabled = Lock
        txtReserveCol1.Enabled = Lock
        txtReserveCol2.Enabled = Lock
        txtReserveCol3.Enabled = Lock
        txtReserveCol4.Enabled = Lock
        txtReserveCol5.Enabled = Lock

        txtReserveCol6.Enabled = Lock
        txtReserveCol7.Enabled = Lock
        txtReserveCol8.Enabled = Lock
        dtpReserveCol9.Enabled = Lock
        dtpReserveCol10.Enabled = Lock

        spnReserveCol11.Enabled = Lock
        spnReserveCol12.Enabled = Lock

        spnReserveCol13.Enabled = Lock
        spnReserveCol14.Enabled = Lock

        memoreserveCol15.Enabled = Lock

        ' Grid editing follows Lock, so a locked list also blocks changes to its detail lines.
        gv.OptionsBehavior.Editable = Lock
    End Sub
    ''' <summary>
    ''' Each branch sets the buttons first and then calls EnableEntry. EnableEntry does not touch
    ''' these buttons, so their states stand as set here.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)
        Select Case Status
            Case "NEW"
                cmdVoid.Enabled = True
                cmdAutoPack.Enabled = True
                cmdPrint.Enabled = True
                cmdSave.Enabled = True
                cmdConfirm.Enabled = True
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(True)
                EnableEntry(True, Status)
            Case "CONFIRMED"
                cmdVoid.Enabled = False
                cmdAutoPack.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                lycConfirm.Control.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = True
                EnableOrDisableIfSONOExists(False)
                EnableEntry(False, Status)

            Case "PARTIAL CLOSE", "CLOSED"
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdAutoPack.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(False)
                EnableEntry(False, Status)

            Case "VOIDED"
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdAutoPack.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(False)
                ' Passing the status lets the VOIDED block in EnableEntry turn its controls off.
                EnableEntry(False, Status)

            ' Any status not listed falls here, such as "PARTIAL PACKING", which a first save
            ' sets. That leaves save and auto-pack on, but void, print, confirm and convert off.
            Case Else
                cmdVoid.Enabled = False
                cmdAutoPack.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(True)
                EnableEntry(True, Status)

        End Select
    End Sub

    ''' <summary>
    ''' The two UOM tables are created only when the dataset has no tables yet. The list table is
    ''' emptied on every call, so callers refill it after this runs.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()

        If dsCommLHS Is Nothing Then
            dsCommLHS = New DataSet
        End If
        If dsCommLHS.Tables.Count = 0 Then
            dsCommLHS.Tables.Add("StockUOM")
            dsCommLHS.Tables("StockUOM").Columns.Add("STOCK_UOM")
            dsCommLHS.Tables.Add("STOCK_UOM_LIST")
            dsCommLHS.Tables("STOCK_UOM_LIST").Columns.Add("StockUOM")
            dsCommLHS.Tables("STOCK_UOM_LIST").Columns.Add("STOCK_UOM")
        End If
        If dsCommLHS.Tables.Contains("STOCK_UOM_LIST") Then
            dsCommLHS.Tables("STOCK_UOM_LIST").Clear()
        End If


        Dim col(2) As DataColumn
        col(0) = dsCommLHS.Tables("STOCK_UOM_LIST").Columns("STOCK_UOM")
        col(1) = dsCommLHS.Tables("STOCK_UOM_LIST").Columns("StockUOM")

        ' The key is cleared before it is reassigned from the list table's columns.
        dsCommLHS.Tables("STOCK_UOM_LIST").PrimaryKey = Nothing
        dsCommLHS.Tables("STOCK_UOM_LIST").PrimaryKey = col


        Dim dvManager As DataViewManager = New DataViewManager(dsCommLHS)
        Dim dv As DataView = dvManager.CreateDataView(dsCommLHS.Tables("STOCK_UOM_LIST"))

        RepUOM.DataSource = Nothing


        RepUOM.DataSource = dv

        ' These columns are looked up by name after the data source is set, so the list table must
        ' hold both StockUOM and STOCK_UOM.
        RepUOM.View.Columns("StockUOM").Visible = False
        RepUOM.View.Columns("STOCK_UOM").OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns("STOCK_UOM").OptionsColumn.ReadOnly = True


        ' The display and value members are the same column, so the grid cell stores the UOM text
        ' itself.
        RepUOM.DisplayMember = "STOCK_UOM"
        RepUOM.ValueMember = "STOCK_UOM"
        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    End Sub

    ''' <summary>
    ''' The SalesHeader schema is built only when the dataset has no tables. Otherwise the first
    ''' existing table, however it was filled, is bound as is.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()


        If m_dsCommLHS Is Nothing Then
            m_dsCommLHS = New DataSet
        End If
        If m_dsCommLHS.Tables.Count = 0 Then
            m_dsCommLHS.Tables.Add("SalesHeader")
            m_dsCommLHS.Tables("SalesHeader").Columns.Add("SO_NO")
            m_dsCommLHS.Tables("SalesHeader").Columns.Add("TXN_NO")
            m_dsCommLHS.Tables("SalesHeader").Columns.Add("TXN_STATUS")
            m_dsCommLHS.Tables("SalesHeader").Columns.Add("TXN_DATE")
            m_dsCommLHS.Tables("SalesHeader").Columns.Add("REV_NO")
        End If

        Dim dvManager As DataViewManager = New DataViewManager(m_dsCommLHS)
        Dim dv As DataView = dvManager.CreateDataView(m_dsCommLHS.Tables(0))
        gcTxnList.DataSource = dv
        ' ForceInitialize makes the grid create its columns now, so the captions below can be set
        ' by field name.
        gcTxnList.ForceInitialize()

        GridViewTxnList.Columns("SO_NO").Caption = "Picking List No."
        GridViewTxnList.Columns("CUSTOMER_ID").Caption = "Customer ID"
        GridViewTxnList.Columns("TXN_NO").Caption = "Packing List No."
        GridViewTxnList.Columns("TXN_STATUS").Caption = "Txn Status"
        GridViewTxnList.Columns("TXN_DATE").Caption = "Txn Date"
        GridViewTxnList.BestFitColumns()

    End Sub
    ''' <summary>
    ''' The early returns at validation and auto-picking skip the save, the message boxes and
    ''' UpdateBackTOLHSList.
    ''' </summary>
    Protected Function IsSavedSalesPacking() As Boolean

        Dim bIsOK As Boolean = True
        Dim pList As clsNewSalesPack

        If VerifyInput() < 0 Then Return False

        If Not AutoPicking() Then Return False

        pList = New clsNewSalesPack(pActiveConn.pConnection)

        '====================== updating revision no --====================
        Dim rowMaster_Rev As SalesPackingRevRelTable
        Dim rowMaster As SalesPackMasterTable
        rowMaster = New SalesPackMasterTable

        rowMaster.intCompanyID = pActiveConn.pCompanyID

        ' Comparison is trimmed and case-insensitive. For example, with an old value of "A", the
        ' text " a " keeps RevTxnNo, "B" sends -1, and a blank box also keeps RevTxnNo.
        If txtRevision.Text.Trim = String.Empty Then
            rowMaster.intRevTxnNo = RevTxnNo
        ElseIf Not txtRevision.Text.Trim.ToUpper.Equals(txtRevision_old.ToUpper) Then
            rowMaster.intRevTxnNo = -1
        Else
            rowMaster.intRevTxnNo = RevTxnNo
        End If

        rowMaster.strTxnNo = txnNo
        pList.MasterRow = rowMaster


        '========================================================================================================================================'
        'Revision
        rowMaster_Rev = New SalesPackingRevRelTable
        ' The revision list is cleared before the add, so each save sends exactly one revision
        ' row.
        ConstructValueForMasterRev(rowMaster_Rev)
        pList.ClearMasterRev()
        pList.AddMasterRev(rowMaster_Rev)


        '========================================================================================================================================'
        'Detail

        Dim curr_Rate As Double = 0

        If Not glkCurrency.EditValue Is Nothing Then
            If glkCurrency.EditValue.ToString.Trim <> String.Empty Then
                curr_Rate = Common.getTodayCurrencyRate(pActiveConn.pConnection, glkCurrency.EditValue.ToString, pActiveConn.pUserID, pActiveConn.pCompanyID)
            End If
        End If
        ' A missing or blank currency, or a zero rate, falls back to 1. That single rate is passed
        ' to every detail row.
        If curr_Rate = 0 Then curr_Rate = 1

        Dim rowDetail As SalesPackRevRelDetailTable
        rowDetail = Nothing

        ' Details are rebuilt from scratch, one per row index 0 to RowCount - 1 of gv.
        pList.ClearRevDetail()
        For i As Integer = 0 To gv.RowCount - 1
            rowDetail = New SalesPackRevRelDetailTable
            ContructValueForRevDetail(rowDetail, i, curr_Rate)
            pList.AddRevDetail(rowDetail)
        Next

        ' The save gets a copy. The form's attachment set is replaced from the saved result only
        ' on success.
        pList.AttachmentTable = m_dsAttachedFile.Copy

        pList.FromConvertToInfo = m_rowProcessHistory

        If pList.Save() Then

            ' "NEW" means this was the first save. The status becomes "PARTIAL PACKING", which
            ' sends the EnableControl call below to its Case Else branch.
            If txnNo = "NEW" Then
                txtStatus.Text = "PARTIAL PACKING"
            End If

            m_rowProcessHistory = pList.FromConvertToInfo

            m_dsAttachedFile = pList.AttachmentTable.Copy
            ' The transaction and revision numbers are read back from the master row after the
            ' save, which replaces the -1 or "NEW" values sent in.
            txnNo = pList.MasterRow.strTxnNo
            RevTxnNo = pList.MasterRow.intRevTxnNo
            ' This becomes the baseline that the next save compares the revision text against.
            txtRevision_old = rowMaster_Rev.strRevisionNo
            If txtRevision.Text.Trim = String.Empty Then txtRevision.Text = rowMaster_Rev.strRevisionNo

            txtTxnNo.Text = pList.MasterRow.strTxnNo

            pList = Nothing
            EnableControl(txtStatus.Text)
            ' Accepting changes marks both datasets unchanged after the successful save.
            m_dsSalesPackingHeader.AcceptChanges()
            m_dsSalesPackingDetail.AcceptChanges()

            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            bIsOK = False

            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' This runs after both successful and failed saves, so the lists show the form's current
        ' numbers and status.
        UpdateBackTOLHSList()

        ' This returns True only when the save succeeds. Validation, auto-picking or save failure
        ' returns False.
        Return bIsOK
    End Function

    ''' <summary>
    ''' It exits only when the list was never saved, that is, when the number is still "NEW" and the
    ''' revision is -1.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()
        If txnNo.Trim = "NEW" And RevTxnNo = -1 Then Exit Sub

        Dim pSalesComm As SalesComm

        Dim pos As Integer = -1
        Dim rowData As DataRow = Nothing

        'update the packing list lookup ==================================
        pos = glkPackListNo.Properties.View.LocateByValue(0, glkPackListNo.Properties.View.Columns("TXN_NO"), txnNo)
        ' The packing-list lookup row is updated in place only when the transaction number is
        ' already in its view.
        If glkPackListNo.Properties.View.IsValidRowHandle(pos) Then
            glkPackListNo.Properties.View.SetRowCellValue(pos, "REV_NO", RevTxnNo)
            glkPackListNo.Properties.View.SetRowCellValue(pos, "TXN_STATUS", txtStatus.Text)
            glkPackListNo.Properties.View.RefreshRow(pos)
        End If

        'update lhs grdCtrl.
        If ((cboStatus.Text.Trim = String.Empty) Or (txtStatus.Text.Equals(cboStatus.Text))) Then
            pos = GridViewTxnList.LocateByValue(0, gcTxnNo, txnNo)
            If GridViewTxnList.IsValidRowHandle(pos) Then
                GridViewTxnList.SetRowCellValue(pos, "REV_NO", RevTxnNo)
                GridViewTxnList.SetRowCellValue(pos, "TXN_STATUS", txtStatus.Text)
                GridViewTxnList.RefreshRow(pos)
            Else 'new
                ' A missing row is added only when searching by SALES. Other search modes add
                ' nothing.
                Select Case (Common.GetString(cmbSearchBy.EditValue).ToUpper)
                    Case "SALES"
                        rowData = m_dsCommLHS.Tables(0).NewRow
                        rowData("SO_NO") = txtSoNo.Text.Trim
                        rowData("TXN_NO") = txnNo
                        rowData("TXN_STATUS") = txtStatus.Text
                        ' The date written here is today's date, not the entry's transaction date.
                        rowData("TXN_DATE") = Today
                        rowData("REV_NO") = RevTxnNo
                        m_dsCommLHS.Tables(0).Rows.Add(rowData)
                End Select
            End If
        Else
            pos = GridViewTxnList.LocateByValue(0, gcTxnNo, txnNo)
            If GridViewTxnList.IsValidRowHandle(pos) Then
                GridViewTxnList.DeleteRow(pos)
                GridViewTxnList.PostEditor()
            End If

        End If

        ' The grid is rebound through CreateLHSGridTableStyle only when it has no data source.
        If gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If

        pSalesComm = New SalesComm
        ' The left-hand dataset and the current revision number are passed to SalesComm together
        ' with the connection and company.
        pSalesComm.RemovePickingIfFullyPacked(pActiveConn.pConnection, m_dsCommLHS, RevTxnNo.ToString, pActiveConn.pCompanyID)
        pSalesComm = Nothing
    End Sub
    ''' <summary>
    ''' It fills one detail row from grid row RowNumber. The currency ratio parameter is not used by
    ''' this code.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesPack.SalesPackRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)

        ' The item index cell must hold text that CInt can convert, or this line throws.
        _detailRow.intIdx = CInt((gv.GetRowCellValue(RowNumber, gcItemIdx)).ToString)
        ' Detail rows take the form's current RevTxnNo, even when the master row for the same save
        ' was given -1 because the revision text changed.
        _detailRow.intRevTxnNo = RevTxnNo
        _detailRow.strTxnNo = (gv.GetRowCellValue(RowNumber, gcTxnNo)).ToString
        _detailRow.strTxnType = (gv.GetRowCellValue(RowNumber, gcTxnType)).ToString
        _detailRow.strItemCode = (gv.GetRowCellValue(RowNumber, gcItemCode)).ToString
        _detailRow.dlbQty = Common.GetDouble((gv.GetRowCellValue(RowNumber, gcQty)).ToString)
        _detailRow.strUOM = (gv.GetRowCellValue(RowNumber, gcUOM)).ToString


        ' The two numeric reserve values are set only when the cell text is non-empty. Otherwise
        ' they keep the new row's default.
        If (gv.GetRowCellValue(RowNumber, gcReserveCol1)).ToString <> String.Empty Then
            _detailRow.dblReserveCol1 = Common.GetDouble((gv.GetRowCellValue(RowNumber, gcReserveCol1)).ToString)
        End If
        If (gv.GetRowCellValue(RowNumber, gcReserveCol2)).ToString <> String.Empty Then
            _detailRow.dblReserveCol2 = Common.GetDouble((gv.GetRowCellValue(RowNumber, gcReserveCol2)).ToString)
        End If

        _detailRow.strReserveCol3 = (gv.GetRowCellValue(RowNumber, gcReserveCol3)).ToString
        _detailRow.strReserveCol4 = (gv.GetRowCellValue(RowNumber, gcReserveCol4)).ToString
        _detailRow.strReserveCol5 = (gv.GetRowCellValue(RowNumber, gcreserveCol5)).ToString

        _detailRow.intCompanyID = pActiveConn.pCompanyID


        _detailRow.strPackageNo = (gv.GetRowCellValue(RowNumber, gcPackageNo)).ToString
        _detailRow.strDimension = (gv.GetRowCellValue(RowNumber, gcPackageDimension)).ToString
        _detailRow.strWeight = (gv.GetRowCellValue(RowNumber, gcPackageWeight)).ToString
        ' Unlike the other cells, this one goes through Common.GetString rather than calling
        ' ToString directly.
        _detailRow.MoreDesc = Common.GetString(gv.GetRowCellValue(RowNumber, gcPackageMoreDesc))

    End Sub


#End Region

End Class
