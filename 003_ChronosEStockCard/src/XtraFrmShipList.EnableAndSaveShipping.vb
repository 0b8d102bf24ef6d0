' Controls the shipping-list form's entry state and saves a sales shipment. EnableControl takes
' the current transaction status and decides which command buttons are on, then calls EnableEntry
' to lock or unlock the header, reserve and detail-grid fields. IsSavedSalesShipping checks the
' input and runs auto-picking, then builds a clsNewSalesShip from the form fields, grid rows and
' attachment table and saves it. After the save it copies the assigned transaction and revision
' numbers back into the form's m_ fields. UpdateBackTOLHSList then writes those values into the
' ship-number lookup and the side transaction list, whose DataSet CreateLHSGridTableStyle creates
' on first use.
Imports System.Data.SqlClient
Imports eStockCard.CoreSystem.Table
Imports eStockCard.PurchaseSystem.Table
Imports eStockCard.SalesSystem.Table
Imports DevExpress.XtraEditors
Imports Chronos.Utility
Imports Chronos.Resource
Imports DevExpress.XtraEditors.Repository
Imports Infragistics.Win.UltraWinGrid
Imports System.Collections.Generic
Imports System.Data.DataView
Imports Ivs.gCommon
Imports Chronos.Backoffice
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports System.Data
Imports DevExpress.XtraEditors.Controls
Imports eStockCard.SalesSystem
Imports System.ComponentModel

Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Binding Lookup to Grid"
    ''' <summary>
    ''' Fills every lookup and repository editor from DB, most of them filtered by the company ID
    ''' p_CID. The customer lookup is filled twice, once for the entry editor and once for the
    ''' search editor, each with its own backing table and a different final flag.
    ''' </summary>
    Protected Sub BindLookupToGrid()
        Resource.ResourceCommon.PopulateCurrencyLookup(DB, glkCurrency)
        Resource.ResourceCommon.PopulateSalesInChargeLookup(DB, p_CID, glkSalesInCharge, p_SalesInChargeDT)
        Resource.ResourceCommon.PopulatePaymentTermLookup(DB, glkPaymentTerm)
        Resource.ResourceCommon.PopulateCustomerLookup(DB, p_CID, glkCustomer, p_CustomerDT, True)

        Resource.ResourceCommon.PopulateSalesShipListLookup(DB, p_CID, glkShipListNo)

        Resource.ResourceCommon.PopulateCustomerLookup(DB, p_CID, glkSearchCustomer, p_SearchCustomerDT, False)
        Resource.ResourceCommon.PopulatePriorityLookup(DB, p_CID, glkPriority)

        Resource.ResourceCommon.PopulateShippingMethodRepositoryEdit(DB, p_CID, RepShipMethod, True)

        Resource.ResourceCommon.PopulateOperationUserLookup(DB, p_CID, glkShipBy)
        Resource.ResourceCommon.PopulateDriverNameLookup(DB, p_CID, RepDriverName)
        Resource.ResourceCommon.PopulateTruckNoLookup(DB, p_CID, RepTruckNo)
    End Sub

#End Region

#Region "Clear Data"
    ''' <summary>
    ''' Only the remark memo is reset here; the other header fields and the detail grid keep their
    ''' contents.
    ''' </summary>
    Protected Sub ClearTxn()
        MemoRemark.Text = String.Empty
    End Sub
#End Region

#Region "Enable Control"
    ''' <summary>
    ''' Lock = True makes the fields and the detail grid editable, and False makes them read-only;
    ''' strStatus only changes how the revision box and the COMPLETE-only controls are handled.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal strStatus As String)

        glkPriority.Enabled = Lock
        glkShipBy.Enabled = Lock
        MemoRemark.Enabled = Lock

        ChkShipSameBill.Enabled = Lock

        ' For REVISION the box is switched on first, but the next check then sets it to Lock
        ' because REVISION is not DRAFT. In DRAFT status neither check applies, so the revision
        ' box keeps whatever state it already had.
        If strStatus = STATUS.REVISION Then
            txtRevision.Enabled = True
        End If

        If strStatus <> STATUS.DRAFT Then
            txtRevision.Enabled = Lock
        End If

        ' COMPLETE switches these off whatever Lock is, so a completed shipment cannot change its
        ' revision, customer form or ship-same-as-bill option.
        If strStatus = STATUS.COMPLETE Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False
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

        memoreserveCol15.Enabled = Lock
        ' The grid uses Editable rather than Enabled, so its rows can still be scrolled and
        ' selected while cell edits are blocked.
        gv.OptionsBehavior.Editable = Lock
    End Sub

    ''' <summary>
    ''' Maps a status to a set of buttons. Only DRAFT can be voided or confirmed, only CONFIRMED can
    ''' be converted, and every listed status can be printed.
    ''' </summary>
    Protected Sub EnableControl(ByVal strStatus As String)

        Select Case strStatus
            Case STATUS.DRAFT
                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(True)
                Call EnableEntry(True, strStatus)

            Case STATUS.CONFIRMED
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = True
                EnableOrDisableIfSONOExistsEnabele(False)
                Call EnableEntry(False, strStatus)

            Case STATUS.COMPLETE, STATUS.VOID
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(False)
                Call EnableEntry(False, strStatus)

            Case STATUS.REVISION
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(False)
                Call EnableEntry(False, STATUS.REVISION)

            ' Any status not listed above, such as an empty string, allows saving and full
            ' editing, while void, print, confirm and convert stay off.
            Case Else
                cmdVoid.Enabled = False
                cmdSave.Enabled = True
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(True)
                Call EnableEntry(True, strStatus)

        End Select

    End Sub
#End Region

#Region "Create TableStyle"
    ''' <summary>
    ''' Gives the UOM cell editor an empty UOMHelp table as its source, so it stores intID and shows
    ''' strUOMCode.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()
        If m_dsRevTable Is Nothing Then
            m_dsRevTable = New DataSet
        End If

        ' The table and its two columns are created only while the DataSet has no tables, so
        ' repeated calls reuse the same schema and only clear its rows.
        If m_dsRevTable.Tables.Count = 0 Then
            m_dsRevTable.Tables.Add("UOMHelp")
            m_dsRevTable.Tables("UOMHelp").Columns.Add("intID")
            m_dsRevTable.Tables("UOMHelp").Columns.Add("strUOMCode")
        End If

        If m_dsRevTable.Tables.Contains("UOMHelp") Then
            m_dsRevTable.Tables("UOMHelp").Clear()
        End If

        Dim dvUOMHelp As DataView

        'Set Primary Key
        Dim pk(2) As DataColumn
        pk(0) = m_dsRevTable.Tables("UOMHelp").Columns("intID")
        pk(1) = m_dsRevTable.Tables("UOMHelp").Columns("strUOMCode")

        'Add Primary Key
        m_dsRevTable.Tables("UOMHelp").PrimaryKey = Nothing

        ' The table has just been emptied, so setting the composite key of intID plus strUOMCode
        ' cannot fail on duplicate rows that already exist.
        m_dsRevTable.Tables("UOMHelp").PrimaryKey = pk

        Dim htManager As New DataViewManager(m_dsRevTable)

        dvUOMHelp = htManager.CreateDataView(m_dsRevTable.Tables("UOMHelp"))

        RepUOM.DataSource = Nothing
        RepUOM.DataSource = dvUOMHelp
        RepUOM.View.Columns("intID").Visible = False 'Always Hide
        RepUOM.View.Columns("intID").OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns("strUOMCode").OptionsColumn.ReadOnly = True

        RepUOM.DisplayMember = "strUOMCode"
        RepUOM.ValueMember = "intID"

        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    End Sub
#End Region

#Region "Create TableStyle"
    ''' <summary>
    ''' Creates the side list's five-column table on the first call only, then binds a new view of
    ''' it to gcTxnList on every call.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()
        If m_dsSOListingTable Is Nothing Then
            m_dsSOListingTable = New DataSet
        End If
        If m_dsSOListingTable.Tables.Count = 0 Then
            m_dsSOListingTable.Tables.Add("SalesShipList")
            m_dsSOListingTable.Tables("SalesShipList").Columns.Add("strTxnNo")
            m_dsSOListingTable.Tables("SalesShipList").Columns.Add("strRefTxn")
            m_dsSOListingTable.Tables("SalesShipList").Columns.Add("strStatus")
            m_dsSOListingTable.Tables("SalesShipList").Columns.Add("dtTxnDate")
            m_dsSOListingTable.Tables("SalesShipList").Columns.Add("Col_RevNo")
        End If

        Dim dvSOList As DataView
        Dim htManager As New DataViewManager(m_dsSOListingTable)
        dvSOList = htManager.CreateDataView(m_dsSOListingTable.Tables(0))
        gcTxnList.DataSource = dvSOList
        ' ForceInitialize makes the grid build its columns from the new source now, so the caption
        ' assignments below can find them by name.
        gcTxnList.ForceInitialize()

        GridViewTxnList.Columns("strTxnNo").Caption = "Ship No."
        GridViewTxnList.Columns("strRefTxn").Caption = "S/O No."
        GridViewTxnList.Columns("strStatus").Caption = "Status"
        GridViewTxnList.Columns("dtTxnDate").Caption = "Date"
        GridViewTxnList.Columns("Col_RevNo").Caption = "Revision"

        GridViewTxnList.BestFitColumns()
    End Sub
#End Region

#Region "Save Data"
    ''' <summary>
    ''' Returns False without saving when VerifyInput reports a negative result or AutoPicking
    ''' fails. Otherwise it returns whether clsNewSalesShip.Save succeeded and shows the matching
    ''' message.
    ''' </summary>
    Protected Function IsSavedSalesShipping() As Boolean
        Dim pblnSuccess As Boolean = True

        'Called VerifyInput()
        If VerifyInput() < 0 Then
            Return False
        End If

        'Called AutoPicking()
        If AutoPicking() = False Then
            Return False
        End If

        Dim objNewSalesShip As New clsNewSalesShip(DB)
        'Set MasterRow
        Dim rowMaster As New clsNewSalesShip.SalesShipMasterTable
        rowMaster.intCompanyID = p_CID
        ' Chooses the revision number to save. If the box is empty, or matches the last saved
        ' m_strRevision ignoring case (so "a" equals "A"), the current m_intRevTxnNo is kept. Any
        ' other typed revision sends -1.
        If txtRevision.Text.Trim = String.Empty Then
            rowMaster.intRevTxnNo = m_intRevTxnNo
        Else
            If txtRevision.Text.Trim.ToUpper.Equals(m_strRevision.ToUpper) = False Then
                rowMaster.intRevTxnNo = -1
            Else
                rowMaster.intRevTxnNo = m_intRevTxnNo
            End If
        End If
        rowMaster.strTxnNo = m_strTxnNo
        objNewSalesShip.MasterRow = rowMaster

        'Set Master Rev Table Value
        Dim rowRev As New clsNewSalesShip.SalesShipRevRelTable
        ConstructValueForMasterRev(rowRev)

        'Insert or Update data
        objNewSalesShip.ClearMasterRev()
        objNewSalesShip.AddMasterRev(rowRev)

        ' Every detail row gets today's rate from the selected currency to p_CurrencyCode. If no
        ' currency is selected or the rate comes back as zero, 1 is used, so a zero rate is never
        ' passed to the rows.
        Dim dblCurrRate As Double = 0.0
        If glkCurrency.EditValue IsNot Nothing AndAlso glkCurrency.EditValue.ToString.Trim <> String.Empty Then
            dblCurrRate = Common.getTodayCurrencyRate(DB, glkCurrency.EditValue.ToString, p_CurrencyCode, p_CID)
        End If
        If dblCurrRate = 0.0 Then
            dblCurrRate = 1
        End If

        Dim rowRevDetail As clsNewSalesShip.SalesShipRevRelDetailTable = Nothing

        'Set ShipDetail
        objNewSalesShip.ClearRevDetail()
        ' Builds one detail row for each grid row handle from 0 to RowCount - 1; an empty grid
        ' adds no detail rows.
        For intRow As Integer = 0 To gv.RowCount - 1
            rowRevDetail = New clsNewSalesShip.SalesShipRevRelDetailTable
            ContructValueForRevDetail(rowRevDetail, intRow, dblCurrRate)
            objNewSalesShip.AddRevDetail(rowRevDetail)
        Next

        'Attach File
        objNewSalesShip.AttachmentTable = m_dsAttFiles.Copy

        'From Convert To information
        objNewSalesShip.FromConvertToInfo = _arrInfo

        'Call Save()
        If objNewSalesShip.Save Then

            ' m_strTxnNo still holds its pre-save value here, so this runs when the form's
            ' transaction number was the DRAFT status value before saving.
            If m_strTxnNo = STATUS.DRAFT Then
                txtStatus.Text = STATUS.DRAFT
            End If

            ' Copies back the values the save may have assigned or changed. The attachment table
            ' is copied, so the form and the save object do not share one table.
            _arrInfo = objNewSalesShip.FromConvertToInfo
            m_dsAttFiles = objNewSalesShip.AttachmentTable.Copy
            m_strTxnNo = objNewSalesShip.MasterRow.strTxnNo
            m_intRevTxnNo = objNewSalesShip.MasterRow.intRevTxnNo
            m_strRevision = rowRev.strRevisionNo

            ' A blank revision box is filled with the revision number the save used; a revision
            ' the user typed is left as entered.
            If txtRevision.Text.Trim() = String.Empty Then
                txtRevision.Text = rowRev.strRevisionNo
            End If

            txtTxnNo.Text = objNewSalesShip.MasterRow.strTxnNo

            objNewSalesShip = Nothing

            ' Reapplies the button and field state for the status now shown, which may have been
            ' set to DRAFT just above.
            EnableControl(txtStatus.Text)

            ' after saving
            ' AcceptChanges for grid
            m_dsSalesOrderDetail.AcceptChanges()
            ' Accepting changes on both detail sets makes the saved rows the new baseline for
            ' later change tracking.
            m_dsSalesShipDetail.AcceptChanges()

            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            pblnSuccess = False
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Runs after both a successful and a failed save, but not after the early returns for
        ' validation or picking.
        UpdateBackTOLHSList()

        Return pblnSuccess
    End Function
#End Region

#Region "Update Back To LHS List"
    ''' <summary>
    ''' Copies the saved transaction into the ship-number lookup and the side list. It skips this
    ''' when the transaction number still equals the DRAFT value and the revision is -1, since that
    ''' pair marks a shipment that was never stored.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()
        If m_strTxnNo.Trim = STATUS.DRAFT AndAlso m_intRevTxnNo = -1 Then
            'no update to the customer information in the list
        Else
            Dim rowInsert As DataRow
            Dim intLocatedRow As Integer = (-1)

            rowInsert = Nothing
            ' LocateByValue searches from row 0 and returns an invalid handle when nothing
            ' matches, so the lookup changes only when the shipment is already listed.
            intLocatedRow = glkShipListNo.Properties.View.LocateByValue(0, glkShipListNo.Properties.View.Columns("strShipTxnNo"), m_strTxnNo)
            If glkShipListNo.Properties.View.IsValidRowHandle(intLocatedRow) Then
                glkShipListNo.Properties.View.SetRowCellValue(intLocatedRow, "intRevisionNo", m_intRevTxnNo)
                glkShipListNo.Properties.View.SetRowCellValue(intLocatedRow, "strStatus", txtStatus.Text)
                glkShipListNo.Properties.View.RefreshRow(intLocatedRow)
            End If

            ' The side list keeps only rows that match the status filter in cboStatus. With no
            ' filter, or when the status matches, the row is updated, or added if it is missing;
            ' otherwise it is removed. For example, with the filter set to CONFIRMED, a shipment
            ' saved as DRAFT drops out of the list.
            If cboStatus.Text.Trim = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then
                intLocatedRow = GridViewTxnList.LocateByValue(0, gcTxnNo, m_strTxnNo)
                If GridViewTxnList.IsValidRowHandle(intLocatedRow) Then
                    GridViewTxnList.SetRowCellValue(intLocatedRow, "Col_RevNo", m_intRevTxnNo)
                    GridViewTxnList.SetRowCellValue(intLocatedRow, "strStatus", txtStatus.Text)

                    GridViewTxnList.RefreshRow(intLocatedRow)
                Else
                    ' Adds a new row for a shipment not yet listed, built from the form's current
                    ' values.
                    rowInsert = m_dsSOListingTable.Tables(0).NewRow()
                    rowInsert.Item("strTxnNo") = txtTxnNo.Text
                    rowInsert.Item("strRefTxn") = m_strTxnNo
                    rowInsert.Item("strStatus") = txtStatus.Text
                    ' The side list columns are untyped strings, so the transaction date from the
                    ' form is stored as text.
                    rowInsert.Item("dtTxnDate") = dtTxnDate.DateTime.Date
                    rowInsert.Item("Col_RevNo") = m_intRevTxnNo
                    m_dsSOListingTable.Tables(0).Rows.Add(rowInsert)
                End If
            Else
                intLocatedRow = GridViewTxnList.LocateByValue(0, gcTxnNo, m_strTxnNo)
                If GridViewTxnList.IsValidRowHandle(intLocatedRow) Then
                    GridViewTxnList.DeleteRow(intLocatedRow)
                    GridViewTxnList.PostEditor()
                End If
            End If
        End If

        ' Builds and binds the side list on first use when no earlier call has set its source.
        If gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If
    End Sub
#End Region
End Class
