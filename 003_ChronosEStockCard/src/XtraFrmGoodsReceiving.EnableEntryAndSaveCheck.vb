' Controls which parts of the goods receiving form can be used, sets up two grid lookups, and
' saves a receiving. EnableControl maps a status to the command buttons and then calls EnableEntry
' to lock or unlock the header, reserve fields and both item grids. IsSavedGoodsReceivingOK checks
' input, builds master, revision and detail rows from the form and grids, and saves them through
' clsNewGoodsReceiving. It then reads back the transaction number, revision and attachments,
' reapplies EnableControl, and calls UpdateBackTOLHSList to sync the GRN lookup and the
' transaction list. These steps share m_CurTxnNo, m_CurTxnNoNoString, m_RevisionNo, m_dtAttachment
' and m_dsLHSList.
Imports Chronos.EStockCard.My.Resources
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Its pending changes are accepted after each successful save.
    ''' </summary>
    Private m_dsPackingList As DataSet
    ''' <summary>
    ''' Created on demand by CreateItemUOMTableStyle and bound to RepUOM through a view.
    ''' </summary>
    Private m_dsUOM As DataSet
    ''' <summary>
    ''' Backs the transaction list grid; UpdateBackTOLHSList adds rows to its first table.
    ''' </summary>
    Private m_dsLHSList As DataSet

    ''' <summary>
    ''' Handed to the save object as a copy and replaced by a copy of the saved table, so the form
    ''' and the save object never hold the same table instance.
    ''' </summary>
    Private m_dtAttachment As New DataTable("Attachment")


    ''' <summary>
    ''' Items are cleared before refilling, so calling this again does not duplicate packing
    ''' descriptions.
    ''' </summary>
    Protected Sub LoadPacking()
        Dim ds As DataSet
        ds = Common.LookupPacking(m_sConnection, m_iCompanyID, Nothing)
        RepPacking.Items.Clear()
        For Each dr As DataRow In ds.Tables(0).Rows
            RepPacking.Items.Add(Common.GetString(dr("PackingDesc")))
        Next
    End Sub

    ''' <summary>
    ''' Same clear-then-fill pattern as LoadPacking, using the product stage history descriptions.
    ''' </summary>
    Protected Sub LoadProductStage()
        Dim ds As DataSet
        ds = Common.LookupProductStageHistory(m_sConnection, m_iCompanyID)
        RepCmbBox.Items.Clear()
        For Each dr As DataRow In ds.Tables(0).Rows
            RepCmbBox.Items.Add(Common.GetString(dr("ProductStageHistoryDesc")))
        Next
    End Sub


    ''' <summary>
    ''' The operation task editor ends with an empty string as its value after first being set to
    ''' Nothing.
    ''' </summary>
    Protected Sub ClearTxn()
        glkOperationTask.EditValue = Nothing
        glkOperationTask.EditValue = String.Empty
        MemoRemark.Text = String.Empty
    End Sub

    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        EnableOrDisableIfPONOExistsEnabele(Lock)

        glkReceiveBy.Enabled = Lock
        txtSuppDoNO.Enabled = Lock
        ChkShipSameBill.Enabled = Lock
        glkOperationTask.Enabled = Lock
        glkCostCenter.Enabled = Lock
        glkReceiveBy.Enabled = Lock

        ' For OUTSTANDING this is overwritten by the next check, because OUTSTANDING is not
        ' CANCELLED, so the revision box follows Lock.
        If (Status = COMConst.OUTSTANDING) Then
            txtRevision.Enabled = True
        End If
        If (Status <> COMConst.CANCELLED) Then
            txtRevision.Enabled = Lock
        End If

        ' Applied after Lock, so these stay off for COMPLETED even when Lock is True.
        If (Status = COMConst.COMPLETED) Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False
            MemoRemark.Enabled = False
        End If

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
        MemoReserveCol15.Enabled = Lock


        gv.OptionsBehavior.Editable = Lock
        gvNonInventory.OptionsBehavior.Editable = Lock

        ' Runs after the COMPLETED block, so the remark memo always ends up matching Lock.
        MemoRemark.Enabled = Lock

    End Sub

    ''' <summary>
    ''' Sets the buttons for the status first and then calls EnableEntry. For example, OUTSTANDING
    ''' on a saved receiving enables Confirm only when GetRowCount returns more than zero.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)
        Select Case Status
            Case COMConst.OUTSTANDING
                cmdVoid.Enabled = True
                cmdAutoIN.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                ' -1 marks a receiving that has not been saved yet. In that case Confirm keeps
                ' whatever state it already had.
                If (m_CurTxnNo <> -1) Then
                    If (clsNewGoodsReceiving.GetRowCount(m_sConnection, m_CurTxnNo) > 0) Then
                        cmdConfirm.Enabled = True
                    Else
                        cmdConfirm.Enabled = False
                    End If
                End If

                cmdConvertTo.Enabled = False
                EnableEntry(True, Status)
            Case COMConst.COMPLETED
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdAutoIN.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = True
                EnableEntry(False, Status)
            ' Locked like COMPLETED, but Convert To stays off.
            Case COMConst.CLOSED, COMConst.PO_FULLY_RECEIVED
                cmdVoid.Enabled = False
                cmdAutoIN.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableEntry(False, Status)
            Case COMConst.CANCELLED
                cmdVoid.Enabled = False
                cmdAutoIN.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                ' Passing COMPLETED instead of CANCELLED also disables the revision box and the
                ' COMPLETED-only controls inside EnableEntry.
                EnableEntry(False, COMConst.COMPLETED)
            ' Any other status, such as a new unsaved entry, allows editing and saving but not
            ' printing.
            Case Else
                cmdVoid.Enabled = False
                cmdAutoIN.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableEntry(True, Status)
        End Select
    End Sub

    ''' <summary>
    ''' Builds the UOM table once, keyed on item code plus transaction UOM, so each pair can appear
    ''' only once.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()
        If m_dsUOM Is Nothing Then m_dsUOM = New DataSet()

        If m_dsUOM.Tables.Count = 0 Then
            m_dsUOM.Tables.Add(COMConst.UOM)
            m_dsUOM.Tables(COMConst.UOM).Columns.Add(COMConst.ItemCode)

            m_dsUOM.Tables(COMConst.UOM).Columns.Add(COMConst.TXN_UOM)

        End If

        ' TempTable is only cleared here, never created.
        If m_dsUOM.Tables.Contains(COMConst.TempTable) Then
            m_dsUOM.Tables(COMConst.TempTable).Clear()
        End If

        Dim colsKeys(2) As DataColumn
        colsKeys(0) = m_dsUOM.Tables(COMConst.UOM).Columns(COMConst.ItemCode)
        colsKeys(1) = m_dsUOM.Tables(COMConst.UOM).Columns(COMConst.TXN_UOM)

        ' Clearing the key first means each call starts with no key before the composite key is
        ' set.
        m_dsUOM.Tables(COMConst.UOM).PrimaryKey = Nothing
        m_dsUOM.Tables(COMConst.UOM).PrimaryKey = colsKeys

        Dim myDataViewManager As DataViewManager

        myDataViewManager = New DataViewManager(m_dsUOM)
        Dim UOMView As DataView = myDataViewManager.CreateDataView(m_dsUOM.Tables(COMConst.UOM))

        ' Detaches the previous view before binding the new one built on each call.
        RepUOM.DataSource = Nothing
        RepUOM.DataSource = UOMView
        ' Item code is hidden, and both display and value use the UOM column, so the cell stores
        ' the UOM text itself.
        RepUOM.View.Columns(COMConst.ItemCode).Visible = False
        RepUOM.View.Columns(COMConst.TXN_UOM).OptionsColumn.ShowInCustomizationForm = False

        RepUOM.View.Columns(COMConst.TXN_UOM).OptionsColumn.ReadOnly = True

        RepUOM.DisplayMember = COMConst.TXN_UOM
        RepUOM.ValueMember = COMConst.TXN_UOM

        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never

    End Sub

    ''' <summary>
    ''' Creates the list table and its five columns only on the first call; later calls just rebind
    ''' a fresh view.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()

        Dim myDataViewManager As DataViewManager

        If m_dsLHSList Is Nothing Then m_dsLHSList = New DataSet

        If m_dsLHSList.Tables.Count = 0 Then
            m_dsLHSList.Tables.Add(COMConst.RHSList)
            m_dsLHSList.Tables(COMConst.RHSList).Columns.Add(COMConst.PONo)
            m_dsLHSList.Tables(COMConst.RHSList).Columns.Add(COMConst.TxnNo)
            m_dsLHSList.Tables(COMConst.RHSList).Columns.Add(COMConst.Status)

            m_dsLHSList.Tables(COMConst.RHSList).Columns.Add(COMConst.DateModified)

            m_dsLHSList.Tables(COMConst.RHSList).Columns.Add(COMConst.RevisionNo)
        End If

        myDataViewManager = New DataViewManager(m_dsLHSList)
        Dim lhsView As DataView = myDataViewManager.CreateDataView(m_dsLHSList.Tables(0))

        gcTxnList.DataSource = lhsView
        ' Forces the grid to create its columns so that the captions below can be set right away.
        gcTxnList.ForceInitialize()

        GridViewTxnList.Columns(COMConst.PONo).Caption = My.Resources.Information_Control.String75
        GridViewTxnList.Columns(COMConst.TxnNo).Caption = My.Resources.Information_Control.String43
        GridViewTxnList.Columns(COMConst.Status).Caption = My.Resources.Information_Control.String26
        GridViewTxnList.Columns(COMConst.DateModified).Caption = My.Resources.Information_Control.String27
        GridViewTxnList.Columns(COMConst.RevisionNo).Caption = My.Resources.Information_Control.String45
        GridViewTxnList.BestFitColumns()


    End Sub

    ''' <summary>
    ''' Returns False if VerifyInput gives a negative result or Save fails. UpdateBackTOLHSList runs
    ''' after both save outcomes, but not after failed verification.
    ''' </summary>
    Protected Function IsSavedGoodsReceivingOK() As Boolean


        Dim dr As clsNewGoodsReceiving.GoodsReceivingRevRelDetailTable

        IsSavedGoodsReceivingOK = True

        Dim iReturn As Integer
        iReturn = VerifyInput()
        If (iReturn < 0) Then
            Return False
        End If

        Dim iGoodsReceiving As New clsNewGoodsReceiving(m_sConnection)

        Dim clsMasterRow As New clsNewGoodsReceiving.GoodsReceivingMasterTable

        clsMasterRow.intCompanyID = m_iCompanyID
        ' Empty revision text keeps the current transaction. Text that differs from m_RevisionNo
        ' after trimming and ignoring case sends -1. For example, with "r1" stored, " R1 " keeps
        ' m_CurTxnNo while "R2" gives -1.
        If (txtRevision.Text.Trim() = String.Empty) Then
            clsMasterRow.intRevTxnNo = m_CurTxnNo
        ElseIf (Not txtRevision.Text.Trim().ToUpper().Equals(m_RevisionNo.ToUpper())) Then
            clsMasterRow.intRevTxnNo = -1
        Else
            clsMasterRow.intRevTxnNo = m_CurTxnNo
        End If

        clsMasterRow.strTxnNo = m_CurTxnNoNoString

        iGoodsReceiving.MasterRow = clsMasterRow

        Dim clsRevRow As New clsNewGoodsReceiving.GoodsReceivingRevRelTable
        ConstructValueForMasterRev(clsRevRow)
        ' Clearing first leaves exactly one master revision on the save object.
        iGoodsReceiving.ClearMasterRev()
        iGoodsReceiving.AddMasterRev(clsRevRow)

        dr = Nothing

        ' Inventory grid rows are added first, then non-inventory rows, each in row index order
        ' from zero.
        iGoodsReceiving.ClearRevDetail()
        For i As Integer = 0 To gv.RowCount - 1

            dr = New clsNewGoodsReceiving.GoodsReceivingRevRelDetailTable
            ContructValueForRevDetail(dr, i)
            iGoodsReceiving.AddRevDetail(dr)

        Next

        For j As Integer = 0 To gvNonInventory.RowCount - 1

            dr = New clsNewGoodsReceiving.GoodsReceivingRevRelDetailTable
            ContructValueForRevDetailNonInventory(dr, j)
            iGoodsReceiving.AddRevDetail(dr)
        Next

        iGoodsReceiving.AttachmentTable = m_dtAttachment.Copy


        '' *****stockcard module convert to
        iGoodsReceiving.FromConvertToInfo = m_FromConvertToInfo


        If (iGoodsReceiving.Save()) Then

            ' A new placeholder number becomes OUTSTANDING before EnableControl runs below.
            If (m_CurTxnNoNoString = COMConst.TxnCreatedTxnNo) Then
                txtStatus.Text = COMConst.OUTSTANDING
            End If
            m_FromConvertToInfo = iGoodsReceiving.FromConvertToInfo
            m_dtAttachment = iGoodsReceiving.AttachmentTable.Copy()


            ' Takes the transaction number and revision transaction number assigned by Save, so
            ' later saves and the list update use them.
            m_CurTxnNoNoString = iGoodsReceiving.MasterRow.strTxnNo
            m_CurTxnNo = iGoodsReceiving.MasterRow.intRevTxnNo
            m_RevisionNo = clsRevRow.strRevisionNo
            ' Fills the revision box only when it is empty, so typed text is kept.
            If (txtRevision.Text.Trim() = String.Empty) Then
                txtRevision.Text = clsRevRow.strRevisionNo
            End If
            txtTxnNo.Text = iGoodsReceiving.MasterRow.strTxnNo
            iGoodsReceiving = Nothing

            ' Uses the updated status and m_CurTxnNo, so the Confirm row count check now runs
            ' against the saved receiving.
            EnableControl(txtStatus.Text)

            ' Accepting changes makes the saved state the baseline for later edits.
            m_dsPackingList.AcceptChanges()
            m_dsGoodsReceivingDetail.AcceptChanges()
            XtraMessageBox.Show(LookAndFeel, Resources.Msg_COM_SAVE_OK, Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            XtraMessageBox.Show(LookAndFeel, Resources.Msg_COM_SAVE_FAILED, Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            IsSavedGoodsReceivingOK = False
        End If
        UpdateBackTOLHSList()

    End Function

    Protected Sub UpdateBackTOLHSList()
        ' A new receiving that was never saved has nothing to show in the lookup or the list.
        If (m_CurTxnNoNoString.Trim() = COMConst.TxnCreatedTxnNo AndAlso m_CurTxnNo = -1) Then
            Return
        End If

        Dim iRow As Integer = -1
        Dim dr As DataRow = Nothing

        iRow = glkGRNNo.Properties.View.LocateByValue(0, glkGRNNo.Properties.View.Columns(COMConst.TxnNo), m_CurTxnNoNoString)
        If (glkGRNNo.Properties.View.IsValidRowHandle(iRow)) Then
            ' The revision column receives m_CurTxnNo, the revision transaction number, not the
            ' revision text.
            glkGRNNo.Properties.View.SetRowCellValue(iRow, COMConst.RevisionNo, m_CurTxnNo)
            glkGRNNo.Properties.View.SetRowCellValue(iRow, COMConst.Status, txtStatus.Text)
            glkGRNNo.Properties.View.RefreshRow(iRow)

        End If

        ' When no status filter is chosen, or the new status matches the filter, the row is
        ' updated or added. Otherwise it is removed. For example, with the filter on OUTSTANDING,
        ' completing a receiving drops it from the list.
        If (cboStatus.Text.Trim() = String.Empty Or txtStatus.Text.Equals(cboStatus.Text)) Then


            iRow = GridViewTxnList.LocateByValue(0, gcTxnNo, m_CurTxnNoNoString)
            If (GridViewTxnList.IsValidRowHandle(iRow)) Then
                GridViewTxnList.SetRowCellValue(iRow, COMConst.RevisionNo, m_CurTxnNo)
                GridViewTxnList.SetRowCellValue(iRow, COMConst.Status, txtStatus.Text)
                GridViewTxnList.RefreshRow(iRow)
            Else
                dr = m_dsLHSList.Tables(0).NewRow
                dr(COMConst.PONo) = txtPoNo.Text
                dr(COMConst.TxnNo) = m_CurTxnNoNoString
                dr(COMConst.Status) = txtStatus.Text
                ' Today gives the date with no time of day.
                dr(COMConst.DateModified) = Today
                dr(COMConst.RevisionNo) = m_CurTxnNo
                m_dsLHSList.Tables(0).Rows.Add(dr)
            End If
        Else
            iRow = GridViewTxnList.LocateByValue(0, gcTxnNo, m_CurTxnNoNoString)
            If (GridViewTxnList.IsValidRowHandle(iRow)) Then
                GridViewTxnList.DeleteRow(iRow)
                GridViewTxnList.PostEditor()
            End If

        End If

        ' Binds the list grid if it has no data source yet, so rows added above become visible.
        If (gcTxnList.DataSource Is Nothing) Then
            CreateLHSGridTableStyle()
        End If
    End Sub

End Class
