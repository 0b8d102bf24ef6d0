' Manages the goods-return form's edit state and saving. It resets the master and detail datasets
' and entry fields, fills the lookups, and builds the unit and transaction-list grids.
' EnableControl picks the buttons for a transaction status and hands the field locking to
' EnableEntry. IsSavedGoodsReturnOK checks the input, builds a clsNewGoodsReturn from the master
' fields, both detail grids and the attachments, and saves it. It then writes the returned number,
' revision and attachments back into M_GR_TEMP_TXNNO, M_GR_REVISION_NUMBER, M_GR_REVISION_NO and
' TempAttachment, reapplies EnableControl and updates both transaction lists through
' UpdateBackTOLHSList.
#Region "Import Library"
Imports Chronos.EStockCard.clsNewGoodsReturn
Imports Chronos.EStockCard.ResourceCommon
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
#End Region
Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both grids are unbound before their datasets are dropped. mDsMaster is set to Nothing and
    ''' then its Tables(0) is read, so the schema fill call is relied on to assign a new dataset.
    ''' </summary>
    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing
        gcNonInventory.DataSource = Nothing
        mDsMaster = Nothing
        FillGoodsReturnMasterScheme(mDsMaster)

        ' The master table gets exactly one row: all values null except no cost centre (-1, as the
        ' save writes an empty one) and a False ship-to flag.
        Dim drMaster As DataRow = mDsMaster.Tables(0).NewRow
        ' The nulls are filled first so the two assignments below are not overwritten by them.
        AddDBNullValueIntoDataRow(drMaster)
        drMaster.Item("CostCenter") = -1
        drMaster.Item("ShipToSame") = False

        mDsMaster.Tables(0).Rows.Add(drMaster)

        m_dsGoodsReturnDetail = Nothing
        m_dsGoodsReturnDetail = New DataSet
        FillGoodsReturnDetailScheme(m_dsGoodsReturnDetail)

        ' Runs last, once both the new master and detail datasets exist.
        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' Remove the attachment according to row state
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        ' A Nothing table is ignored. Deleted rows are skipped because reading a column of a
        ' Deleted DataRow throws. Rows with a null attachment code are skipped as well.
        If attachment Is Nothing = False Then
            For Each drAttachment As DataRow In attachment.Rows
                If drAttachment.RowState <> DataRowState.Deleted Then
                    If Convert.IsDBNull(drAttachment.Item("strAttachmentCode")) = False Then
                        remFileSystemLinkedInfo(drAttachment.Item("strAttachmentCode"))
                    End If
                End If
            Next
        End If
    End Sub

    Protected Sub ResetGridLookup()
        ' Clearing to Nothing and then to String.Empty leaves the lookup holding an empty string
        ' rather than null.
        glkSerial.EditValue = Nothing
        glkSerial.EditValue = String.Empty
    End Sub

    ''' <summary>
    ''' Bind the lookup data from the database
    ''' </summary>
    Protected Sub BindLookupToGrid()
        ResourceCommon.PopulateCurrencyLookup(M_DBSETTING, glkCurrency)
        ' The supplier lookup is filled twice: once for the entry editor with True and once for
        ' the search editor with False, each into its own dataset.
        PopulateSupplierLookup(M_DBSETTING, M_COMPANY_ID, glkSupplier, DsSupplierLookup, True)
        PopulateSupplierLookup(M_DBSETTING, M_COMPANY_ID, glkSearchSupplier, DsSearchSupplierLookup, False)
        PopulateCostCenterLookup(M_DBSETTING, M_COMPANY_ID, glkCostCenter, DX9DsCostCenter)
        PopulateReasonLookup(M_DBSETTING, M_COMPANY_ID, RepReason)
    End Sub

    ''' <summary>
    ''' Clear the textbox
    ''' </summary>
    Protected Sub ClearTxn()
        MemoRemark.Text = String.Empty
        ' The return amount resets to 0 rather than blank. The cost centre uses the same two-step
        ' clear as ResetGridLookup.
        txtReturnAmount.EditValue = 0
        glkCostCenter.EditValue = Nothing
        glkCostCenter.EditValue = String.Empty
    End Sub

    ''' <summary>
    ''' Enable or disable the control for view or edit record
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        ' Runs first, so any control it sets that is also assigned below ends up with the later
        ' value. Lock = True means the fields are editable.
        EnableOrDisableIfPONOExistsEnabele()
        glkSerial.Enabled = Lock
        cmdMultiScan.Enabled = Lock
        ChkShipSameBill.Enabled = Lock

        ' This True is always replaced by the next check, because Confirmed is not Updated. From
        ' EnableControl, Confirmed comes with Lock = False, so the revision ends disabled. For
        ' Updated, the revision box keeps whatever state it already had.
        If Status = EnumTxnStatus.Confirmed.ToString Then
            txtRevision.Enabled = True
        End If

        If Status <> EnumTxnStatus.Updated.ToString Then
            txtRevision.Enabled = Lock
        End If

        ' EnableControl's GRReturned branch passes Closed instead, so this block only runs when a
        ' caller passes GRReturned directly.
        If Status = EnumTxnStatus.GRReturned.ToString Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False
            glkCostCenter.Enabled = False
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

        ' Only the inventory grid view's editability follows Lock. gvNonInventory is not changed
        ' here.
        gv.OptionsBehavior.Editable = Lock
        MemoRemark.Enabled = Lock
        txtReturnAmount.Enabled = Lock

    End Sub

    ''' <summary>
    ''' Enable or disable the control button
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)

        ' Statuses are compared as the text of EnumTxnStatus values, so the status string must
        ' match an enum name exactly.
        Select Case Status

            Case EnumTxnStatus.Pending.ToString

                cmdVoid.Enabled = True
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True
                EnableEntry(True, Status)

            Case EnumTxnStatus.Confirmed.ToString

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                EnableEntry(False, Status)

            ' This branch leaves cmdEditDoc unchanged, keeping whatever state it had before, and
            ' reapplies the grid column formatting.
            Case EnumTxnStatus.Updated.ToString

                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                EnableEntry(True, Status)
                AddFormatToGridColumn()
            Case EnumTxnStatus.Closed.ToString, EnumTxnStatus.Voided.ToString

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                EnableEntry(False, Status)

            Case EnumTxnStatus.GRReturned.ToString

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                ' Passing Closed means all entry fields follow Lock = False, the same as a closed
                ' record.
                EnableEntry(False, EnumTxnStatus.Closed.ToString)

            ' Covers an empty or unrecognised status, such as a record that has never been saved.
            ' Only Save is allowed, and entry stays open.
            Case Else

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = True
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                EnableEntry(True, Status)

        End Select

    End Sub

    Protected Sub CreateItemUOMTableStyle()
        ' The table and its columns are created only once, but its rows are cleared on every call,
        ' so the unit list starts empty each time.
        If DsItemUOM Is Nothing Then
            DsItemUOM = New DataSet
        End If

        If DsItemUOM.Tables.Count = 0 Then
            ' one table of the items' units: the key, the view and the lookup below read "ItemUOM"
            DsItemUOM.Tables.Add("ItemUOM")
            DsItemUOM.Tables("ItemUOM").Columns.Add("strItemCode")
            DsItemUOM.Tables("ItemUOM").Columns.Add("strItemDescription")
            DsItemUOM.Tables("ItemUOM").Columns.Add("strProductUOM")
        End If
        If DsItemUOM.Tables.Contains("ItemUOM") Then
            DsItemUOM.Tables("ItemUOM").Clear()
        End If

        Dim dvItemUOM As DataView

        Dim PK(2) As DataColumn

        'Create primary key (3:ItemUOM)
        PK(0) = DsItemUOM.Tables("ItemUOM").Columns("strItemCode")
        PK(1) = DsItemUOM.Tables("ItemUOM").Columns("strProductUOM")

        'Set Primary key (Parent)
        DsItemUOM.Tables("ItemUOM").PrimaryKey = Nothing
        DsItemUOM.Tables("ItemUOM").PrimaryKey = PK

        Dim dvm As DataViewManager = New DataViewManager(DsItemUOM)
        dvItemUOM = dvm.CreateDataView(DsItemUOM.Tables("ItemUOM"))

        RepUOM.DataSource = Nothing
        RepUOM.DataSource = dvItemUOM
        ' The dropdown shows the item code and description, while the unit is both the stored
        ' value and the displayed text of the editor.
        RepUOM.View.Columns("strProductUOM").Visible = False
        RepUOM.View.Columns("strItemCode").OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns("strItemCode").OptionsColumn.ReadOnly = True
        RepUOM.DisplayMember = "strProductUOM"
        RepUOM.ValueMember = "strProductUOM"
        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    End Sub

    Protected Sub CreateLHSGridTableStyle()

        If DsTxnList Is Nothing Then
            DsTxnList = New DataSet
        End If

        ' The list table is built only on the first call. Later calls rebind a new view over the
        ' existing rows.
        If DsTxnList.Tables.Count = 0 Then
            DsTxnList.Tables.Add("TxnList")
            DsTxnList.Tables("TxnList").Columns.Add("PONo")
            DsTxnList.Tables("TxnList").Columns.Add("strTxnNo")
            DsTxnList.Tables("TxnList").Columns.Add("intRevTxnNo")
            DsTxnList.Tables("TxnList").Columns.Add("Status")
            DsTxnList.Tables("TxnList").Columns.Add("DueDate")
        End If

        Dim dvTxnList As DataView
        Dim dvm As DataViewManager = New DataViewManager(DsTxnList)

        dvTxnList = dvm.CreateDataView(DsTxnList.Tables(0))
        gcTxnList.DataSource = dvTxnList
        ' ForceInitialize makes the grid create its columns from the data source, so the caption
        ' assignments below can find them by name.
        gcTxnList.ForceInitialize()
        GridViewTxnList.Columns("PONo").Caption = "Purchase No."
        GridViewTxnList.Columns("strTxnNo").Caption = "Return No."
        GridViewTxnList.Columns("intRevTxnNo").Caption = "Revision No."
        GridViewTxnList.Columns("Status").Caption = "Status"
        GridViewTxnList.Columns("DueDate").Caption = "Confirmed Date"

        GridViewTxnList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Check the goods return item is ok before saving
    ''' </summary>
    Protected Function IsSavedGoodsReturnOK() As Boolean
        ' Once VerifyInput passes this returns whether Save succeeded; the outcome also shows in
        ' the message box.
        Dim bolReturn As Boolean = True
        Dim dtDetail As GoodsReturnRevRelDetailTable
        Dim nGoodsReturn As clsNewGoodsReturn
        Dim grMasterRow As GoodsReturnMasterTable
        Dim curExchangeRate As Double

        If VerifyInput() < 0 Then
            Return False
        End If

        nGoodsReturn = New clsNewGoodsReturn(M_DBSETTING)

        grMasterRow = New clsNewGoodsReturn.GoodsReturnMasterTable

        grMasterRow.intCompanyID = M_COMPANY_ID

        ' Revision choice: an empty box uses the current revision number. Text matching
        ' M_GR_REVISION_NO ignores case, so "r1" against "R1" keeps the current number. Any other
        ' text, such as "R2", sends -1.
        If txtRevision.Text.Trim = String.Empty Then
            grMasterRow.intRevTxnNo = M_GR_REVISION_NUMBER
        Else
            If txtRevision.Text.Trim.ToUpper.Equals(M_GR_REVISION_NO.ToUpper) = False Then
                grMasterRow.intRevTxnNo = -1
            Else
                grMasterRow.intRevTxnNo = M_GR_REVISION_NUMBER
            End If
        End If

        grMasterRow.strTxnNo = M_GR_TEMP_TXNNO
        nGoodsReturn.MasterRow = grMasterRow

        curExchangeRate = 0D
        If glkCurrency.EditValue IsNot Nothing AndAlso glkCurrency.EditValue.ToString.Trim <> String.Empty Then
            curExchangeRate = getTodayCurrencyRate(M_DBSETTING, glkCurrency.EditValue.ToString, M_ESTOCKCARD_DIGIT_INFO, M_COMPANY_ID)
        End If
        ' With no currency chosen, or a rate lookup that returns 0, the rate falls back to 1 so
        ' amounts stay unconverted.
        If curExchangeRate = 0D Then
            curExchangeRate = 1D
        End If

        Dim grMasterRevRow As clsNewGoodsReturn.GoodsReturnRevRelTable
        grMasterRevRow = New clsNewGoodsReturn.GoodsReturnRevRelTable
        ConstructValueForMasterRev(grMasterRevRow, curExchangeRate)
        nGoodsReturn.ClearMasterRev()
        nGoodsReturn.AddMasterRev(grMasterRevRow)

        dtDetail = Nothing

        nGoodsReturn.ClearRevDetail()
        Dim iRow As Integer
        ' One detail record is built per row of each grid view, inventory rows first and then
        ' non-inventory rows, all in the same revision detail list.
        For iRow = 0 To gv.RowCount - 1
            dtDetail = New clsNewGoodsReturn.GoodsReturnRevRelDetailTable
            ContructValueForRevDetail(dtDetail, iRow)
            nGoodsReturn.AddRevDetail(dtDetail)
        Next

        For iRow = 0 To gvNonInventory.RowCount - 1
            dtDetail = New clsNewGoodsReturn.GoodsReturnRevRelDetailTable
            ContructValueForRevDetailForNonInventory(dtDetail, iRow)
            nGoodsReturn.AddRevDetail(dtDetail)
        Next

        ' The save works on a copy of the attachments. Only after success does the saver's table,
        ' copied again, replace TempAttachment.
        nGoodsReturn.AttachmentTable = TempAttachment.Copy

        nGoodsReturn.FromConvertToInfo = m_strFromConvertTo

        If nGoodsReturn.Save Then

            ' This check reads M_GR_TEMP_TXNNO before it is overwritten below. A record still
            ' numbered with the Pending status text is therefore shown as Pending after its first
            ' save.
            If M_GR_TEMP_TXNNO = EnumTxnStatus.Pending.ToString Then

                txtStatus.Text = EnumTxnStatus.Pending.ToString

            End If

            m_strFromConvertTo = nGoodsReturn.FromConvertToInfo

            TempAttachment = nGoodsReturn.AttachmentTable.Copy
            M_GR_TEMP_TXNNO = nGoodsReturn.MasterRow.strTxnNo
            M_GR_REVISION_NUMBER = nGoodsReturn.MasterRow.intRevTxnNo
            M_GR_REVISION_NO = grMasterRevRow.strRevisionNo
            If txtRevision.Text.Trim = String.Empty Then
                txtRevision.Text = grMasterRevRow.strRevisionNo
            End If

            txtTxnNo.Text = nGoodsReturn.MasterRow.strTxnNo
            nGoodsReturn = Nothing
            ' Buttons and fields are re-locked from the current status text, and then both
            ' datasets accept their changes so later edits are tracked against the saved state.
            EnableControl(txtStatus.Text)

            '' Update the DataSet Row State in Parent & ChildTable
            mDsMaster.AcceptChanges()
            m_dsGoodsReturnDetail.AcceptChanges()
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            bolReturn = False
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Called whether the save succeeded or failed.
        UpdateBackTOLHSList()

        Return bolReturn
    End Function

    Protected Sub UpdateBackTOLHSList()
        Dim row As DataRow

        ' An unsaved record, still numbered with the Pending text and at revision -1, has no list
        ' entry, so nothing is updated.
        If M_GR_TEMP_TXNNO.Trim = EnumTxnStatus.Pending.ToString AndAlso M_GR_REVISION_NUMBER = -1 Then

            Exit Sub

        End If
        Dim listID As Integer = -1
        row = Nothing
        ' The transaction-number lookup row is updated in place when found. No row is added to it
        ' here.
        listID = glkGReturnNo.Properties.View.LocateByValue(0, glkGReturnNo.Properties.View.Columns("strTxnNo"), M_GR_TEMP_TXNNO)
        If (glkGReturnNo.Properties.View.IsValidRowHandle(listID)) Then
            glkGReturnNo.Properties.View.SetRowCellValue(listID, "intRevTxnNo", M_GR_REVISION_NUMBER)
            glkGReturnNo.Properties.View.SetRowCellValue(listID, "Status", txtStatus.Text)
            glkGReturnNo.Properties.View.RefreshRow(listID)
        End If

        ' With no status filter, or a filter matching the current status, the list row is updated
        ' or, if missing, added with today as its confirmed date. When the filter does not match,
        ' the row is removed because it no longer belongs in the filtered list.
        If cboStatus.Text.Trim = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then

            listID = GridViewTxnList.LocateByValue(0, gcTxnNo, M_GR_TEMP_TXNNO)
            If (GridViewTxnList.IsValidRowHandle(listID)) Then
                GridViewTxnList.SetRowCellValue(listID, "intRevTxnNo", M_GR_REVISION_NUMBER)
                GridViewTxnList.SetRowCellValue(listID, "Status", txtStatus.Text)
                GridViewTxnList.RefreshRow(listID)
            Else
                row = DsTxnList.Tables(0).NewRow
                row.Item("PONo") = txtPoNo.Text
                row.Item("strTxnNo") = M_GR_TEMP_TXNNO
                row.Item("Status") = txtStatus.Text
                row.Item("DueDate") = Today
                row.Item("intRevTxnNo") = M_GR_REVISION_NUMBER
                DsTxnList.Tables(0).Rows.Add(row)
            End If

        Else
            listID = GridViewTxnList.LocateByValue(0, gcTxnNo, M_GR_TEMP_TXNNO)
            If (GridViewTxnList.IsValidRowHandle(listID)) Then
                GridViewTxnList.DeleteRow(listID)
                GridViewTxnList.PostEditor()
            End If

        End If

        ' The list grid is rebuilt only when it has never been bound.
        If gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If

    End Sub

End Class
