' Keeps the invoice lookup and the left-hand transaction list in step with the record on screen,
' copies the form's header fields and grid lines into sales invoice revision structures, runs the
' advanced search dialog, and picks per-cell grid editors. UpdateBackTOLHSList reads m_InvoiceNo,
' m_TxnID and txtStatus, so those must already hold the current record's values when it is called.
' The two Construct methods only fill ByRef structures that the caller supplies, and each takes
' its currency ratio from the caller. The advanced search writes its results back into the search
' controls and then runs the same handler as the Search button.
Imports eStockCardAddin.SystemEvents

Imports System.Data
Imports System.Data.SqlClient

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Menus
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit

Imports Chronos.EStockCard.Printing
Imports System.Xml.Serialization
Imports System.ComponentModel

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Pushes the current invoice's transaction id and status into both the invoice lookup and the
    ''' transaction list, then lets the sales handler and EnableControl react to the new state.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()

        ' An unsaved record still carries the "New" placeholder as its number and -1 as its id, so
        ' there is nothing to match in either list.
        If m_InvoiceNo.Trim() = ScreenMode.New.ToString() AndAlso m_TxnID = -1 Then Return

        Dim row As Integer = -1
        Dim drNew As DataRow = Nothing
        ' LocateByValue searches from row 0 by invoice number and returns an invalid handle when
        ' there is no match, which skips the update.
        row = glkInvoiceNo.Properties.View.LocateByValue(0, glkInvoiceNo.Properties.View.Columns(COL_INVOICE_NO), m_InvoiceNo)
        If glkInvoiceNo.Properties.View.IsValidRowHandle(row) Then
            glkInvoiceNo.Properties.View.SetRowCellValue(row, COL_LOOKUP_TXN_ID, m_TxnID)
            glkInvoiceNo.Properties.View.SetRowCellValue(row, COL_LOOKUP_STATUS, txtStatus.Text)
            glkInvoiceNo.Properties.View.RefreshRow(row)
        End If
        ' An empty status filter, or a filter equal to the record's status, means the record
        ' belongs in the list, so it is updated or added there; any other filter means it no
        ' longer qualifies and is removed.
        If cboStatus.Text.Trim() = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then
            row = GridViewTxnList.LocateByValue(0, gcTxnNo, m_InvoiceNo)
            If GridViewTxnList.IsValidRowHandle(row) Then
                GridViewTxnList.SetRowCellValue(row, COL_LIST_TXN_ID, m_TxnID)
                GridViewTxnList.SetRowCellValue(row, COL_LIST_STATUS, txtStatus.Text)
                GridViewTxnList.RefreshRow(row)
            Else
                ' A record missing from the list is only added when the search mode is "New",
                ' compared case-insensitively by upper-casing both sides.
                Dim inSearchStatus As String = Common.GetString(cmbSearchBy.EditValue).Trim().ToUpper()

                If inSearchStatus = ScreenMode.New.ToString().ToUpper Then
                    drNew = m_dsTxnList.Tables(0).NewRow()
                    drNew(COL_NEW_TXN_NO) = txtTxnNo.Text
                    drNew(COL_NEW_INVOICE_NO) = m_InvoiceNo
                    drNew(COL_NEW_STATUS) = txtStatus.Text
                    ' A new list row is stamped with today's date, not the invoice date.
                    drNew(COL_NEW_DATE) = Today
                    drNew(COL_NEW_TXN_ID) = m_TxnID

                    m_dsTxnList.Tables(0).Rows.Add(drNew)
                End If
            End If
        Else
            row = GridViewTxnList.LocateByValue(0, gcTxnNo, m_InvoiceNo)
            If GridViewTxnList.IsValidRowHandle(row) Then
                ' PostEditor follows the delete so that any open cell editor is committed against
                ' the changed rows.
                GridViewTxnList.DeleteRow(row)
                GridViewTxnList.PostEditor()
            End If
        End If

        ' A grid with no data source yet gets its table style built here, which covers the case
        ' where the list was never loaded.
        If gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If

        Dim sHandler As New SalesComm
        ' Runs after the list rows have been updated, so the handler receives m_dsTxnList in its
        ' current state along with the order number and company.
        sHandler.RemoveSalesOrderIfFullyInvoiced(AppGlobals.Current.DBConnection, m_dsTxnList, txtSoNo.Text, AppGlobals.Current.CompanyID)
        sHandler = Nothing

        ' The state of the form's controls follows the status that was just written back.
        EnableControl(txtStatus.Text)

    End Sub

#End Region

#Region "Constructing the sales invoice revision info  for the transaction"

    ''' <summary>
    ''' Fills one revision detail row from grid row RowNumber, stamping it with the current
    ''' transaction id, order number, header currency, base currency and CurrRatio.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesInvoice.SalesInvoiceRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)

        ' The index cell must hold an integer, because ToString followed by CInt has no fallback
        ' for an empty or non-numeric cell.
        _detailRow.intIdx = CInt(gv.GetRowCellValue(RowNumber, COL_IDX).ToString())
        _detailRow.RevTxnNo = m_TxnID
        _detailRow.SONO = txtSoNo.Text
        _detailRow.ItemCode = Common.GetString(gv.GetRowCellValue(RowNumber, COL_ITEM_CODE))
        _detailRow.ItemDesc = Common.GetString(gv.GetRowCellValue(RowNumber, COL_ITEM_DESC))
        _detailRow.Qty = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_QTY))
        _detailRow.UOM = Common.GetString(gv.GetRowCellValue(RowNumber, COL_UOM))
        _detailRow.FromCurrency = Common.GetString(glkCurrency.EditValue)
        _detailRow.SystemCurrency = AppGlobals.Current.BaseCurrency
        _detailRow.Ratio = CurrRatio
        _detailRow.Discount = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_DISCOUNT))
        _detailRow.LineTotal = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_LINE_TOTAL))
        ' The local line total is the grid's local-total cell times the ratio: a cell of 100 with
        ' a ratio of 1.35 stores 135.
        _detailRow.LocalLineTotal = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_LINE_TOTAL_LOCAL)) * CurrRatio
        _detailRow.ItemPrice = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_ITEM_PRICE))
        _detailRow.TaxScheme = Common.GetString(gv.GetRowCellValue(RowNumber, COL_TAX_SCHEME))
        _detailRow.TaxAmount = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_TAX_AMOUNT))

        ' A blank delivery date leaves DeliveryDate as it was in the caller's structure; otherwise
        ' the text is parsed with the current culture.
        If Common.GetString(gv.GetRowCellValue(RowNumber, COL_DELIVERY_DATE)) <> String.Empty Then
            _detailRow.DeliveryDate = Date.Parse(Common.GetString(gv.GetRowCellValue(RowNumber, COL_DELIVERY_DATE)))
        End If

        ' Each of the first two reserve values is copied only when its companion check column is
        ' non-empty, and the value itself is read from a separate column.
        If Common.GetString(gv.GetRowCellValue(RowNumber, COL_RESERVE_COL1_CHK)) <> String.Empty Then

            _detailRow.ReserveCol1 = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_RESERVE_COL1).ToString())

        End If

        If Common.GetString(gv.GetRowCellValue(RowNumber, COL_RESERVE_COL2_CHK)) <> String.Empty Then

            _detailRow.ReserveCol2 = Common.GetDouble(gv.GetRowCellValue(RowNumber, COL_RESERVE_COL2).ToString())

        End If

        _detailRow.ReserveCol3 = Common.GetString(gv.GetRowCellValue(RowNumber, COL_RESERVE_COL3))
        _detailRow.ReserveCol4 = Common.GetString(gv.GetRowCellValue(RowNumber, COL_RESERVE_COL4))
        _detailRow.ReserveCol5 = Common.GetString(gv.GetRowCellValue(RowNumber, COL_RESERVE_COL5))

        _detailRow.MoreDesc = Common.GetString(gv.GetRowCellValue(RowNumber, COL_MORE_DESC))

        _detailRow.CompanyID = AppGlobals.Current.CompanyID


    End Sub

    ''' <summary>
    ''' Fills the revision header from the form's controls, applying fallbacks for blank customer,
    ''' date, payment term, currency, ship-to, sales rep, status and revision.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewSalesInvoice.SalesInvoiceRevRelTable, ByVal Ratio As Double)

        ' The customer code comes from the lookup's value and the name from its display text; both
        ' are blank when no customer is chosen.
        If glkCustomer.EditValue IsNot Nothing AndAlso glkCustomer.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strCustCode = glkCustomer.EditValue.ToString()
            _MasterRevInFo.strCustName = glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If

        _MasterRevInFo.bMultipleCust = False

        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim()
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim()

        If dtpInvoiceDate.EditValue Is Nothing Then
            _MasterRevInFo.InvoiceDate = Today
        Else
            _MasterRevInFo.InvoiceDate = dtpInvoiceDate.DateTime
        End If
        _MasterRevInFo.cratio = Ratio
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim()
        _MasterRevInFo.strBillTo = MemoBillTo.Text.Trim()
        _MasterRevInFo.strCustPoNo = txtCustPo.Text.Trim()
        ' The net amount field is handed to CalculateNetAmount rather than being read from a
        ' control.
        CalculateNetAmount(_MasterRevInFo.NetAmount)
        _MasterRevInFo.DeliveryCharges = Common.GetDouble(txtDeliveryCharges.EditValue)
        _MasterRevInFo.LessDeposit = Common.GetDouble(txtLessDeposit.EditValue)
        _MasterRevInFo.ReceiveAmount = Common.GetDouble(txtReceiveAmount.EditValue)

        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim
        End If

        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = AppGlobals.Current.BaseCurrency
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If

        ' Ship-to comes from the first row of m_dsShipInfo when it has any rows; otherwise it
        ' copies the bill-to text if the same-as-billing box is checked, and is blank if not.
        If Not m_dsShipInfo Is Nothing AndAlso m_dsShipInfo.Tables.Count > 0 AndAlso m_dsShipInfo.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = m_dsShipInfo.Tables(0).Rows(0)("ShipTo").ToString
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBillTo.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If


        If glkSalesInCharge.EditValue Is Nothing Then
            ' When no sales rep is chosen, "Administrator" is stored.
            _MasterRevInFo.strSalesRep = "Administrator"
        Else
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        End If

        If Not m_dsShipInfo Is Nothing AndAlso m_dsShipInfo.Tables.Count > 0 AndAlso m_dsShipInfo.Tables(0).Rows.Count > 0 Then
            ' A DBNull ShipToSame in the ship info row falls back to the checkbox, as does having
            ' no ship info at all.
            If Convert.IsDBNull(m_dsShipInfo.Tables(0).Rows(0)("ShipToSame")) Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = m_dsShipInfo.Tables(0).Rows(0)("ShipToSame")
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If

        ' An id of -1 marks an unsaved record, so the status is written as "New" whatever the
        ' status box shows.
        If m_TxnID = -1 Then
            _MasterRevInFo.strStatus = ScreenMode.New.ToString()
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Joins the date part of the transaction date picker with the current time of day. The
        ' round trip through short date and time strings drops the seconds, and Date.Parse relies
        ' on the current culture to read them back.
        _MasterRevInFo.dtTxnDate = Date.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)

        ' A blank revision box is stored as the "New" placeholder.
        If txtRevision.Text.Trim() = String.Empty Then
            _MasterRevInFo.strRevisionNo = ScreenMode.New.ToString()
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim()
        End If

        _MasterRevInFo.TxnTaxAmount = Common.GetDouble(txtTxnTaxAmount.EditValue)
        ' The tax scheme is read from EditValue only when the editor shows text; blank text stores
        ' an empty scheme.
        If glkTaxScheme.Text.Trim() <> String.Empty Then
            _MasterRevInFo.TxnTaxScheme = glkTaxScheme.EditValue.ToString()
        Else
            _MasterRevInFo.TxnTaxScheme = String.Empty
        End If

        ' The current user is recorded as both creator and modifier on every call.
        _MasterRevInFo.strModUser = AppGlobals.Current.CurrentUser.UserID
        _MasterRevInFo.strCreator = AppGlobals.Current.CurrentUser.UserID

        _MasterRevInFo.dtModDate = Date.Parse(Today.ToShortDateString & " " & Now.ToShortTimeString)

        _MasterRevInFo.strRemark = MemoRemark.Text

        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim()
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim()
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim()
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim()
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim()
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim()
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim()
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim()

        ' Each of the two reserve dates is set only when its editor has a value, and uses the same
        ' date-plus-current-time joining as the transaction date.
        If Common.GetString(dtpReserveCol9.EditValue).Trim() <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = Date.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If
        If Common.GetString(dtpReserveCol10.EditValue).Trim() <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = Date.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString())
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString())
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString())
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString())
        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text

        _MasterRevInFo.intCompanyID = AppGlobals.Current.CompanyID


        _MasterRevInFo.repost = False

        ' The repost flag is true only when the screen is in Edit mode.
        If m_ScreenMode = ScreenMode.Edit Then
            _MasterRevInFo.repost = True
        End If


    End Sub


#End Region

#Region "Advanced Search"

    ''' <summary>
    ''' Seeds the search parameters from the order number and customer boxes, shows the dialog, and
    ''' copies the results back only when it was not canceled.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)

        m_AdvSearchParams.SoNo = Common.GetString(txtSearchSoNo.EditValue)
        m_AdvSearchParams.CustomerCode = Common.GetString(glkSearchCustomer.EditValue)

        m_AdvSearchParams = XtraFrmAdvancedSearchS.ShowAdvancdSearch(m_AdvSearchParams)

        If Not m_AdvSearchParams.Canceled Then

            txtSearchSoNo.Text = m_AdvSearchParams.SoNo
            glkSearchCustomer.EditValue = m_AdvSearchParams.CustomerCode

            ' The search button handler is called with Nothing as its event arguments, so it must
            ' not read them.
            btnSearchSO_Click(Sender, Nothing)

        End If

    End Sub

#End Region

#Region "Lookup and Grid Events"

    ''' <summary>
    ''' Adds typed text as a new sales rep. The lookup's data source must be a DataTable with a
    ''' Description column. Setting Handled makes the editor accept the new value.
    ''' </summary>
    Private Sub LookupEdit1_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)

        ' The lookup's data source is cast to a DataTable once to create the row and again to add
        ' it. Only Description is set, so every other column keeps its default.
        Dim _newRow As DataRow = TryCast(CType(Me.glkSalesInCharge.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource, DataTable).NewRow()
        _newRow("Description") = e.DisplayValue.ToString()

        TryCast(CType(Me.glkSalesInCharge.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource, DataTable).Rows.Add(_newRow)

        ' Refreshing the popup view makes the added row appear before the editor accepts the
        ' value.
        Me.glkSalesInCharge.Properties.View.RefreshData()

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Chooses an editor for individual data cells: the number column uses the column default,
    ''' while Delete, TaxScheme and the more-description column get their own repository items.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        Dim Column As String

        ' Negative row handles, such as group rows, are skipped, and so are events with no column.
        If e.RowHandle >= 0 AndAlso e.Column Is Nothing = False Then
            Column = e.Column.FieldName
            Select Case Column
                Case COL_NO
                    e.RepositoryItem = Nothing
                Case "Delete"
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        e.RepositoryItem = Me.RepcmdDelete
                    End If
                Case "TaxScheme"
                    e.RepositoryItem = RepTaxScheme
                Case COL_MORE_DESC_FIELD
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        e.RepositoryItem = Me.RepMoreDesc
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Before the unit of measure editor opens, the row's current unit is recorded and RepUOM is
    ''' filtered to the units allowed for that row.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor

        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            If gv.FocusedColumn Is Nothing = False AndAlso gv.FocusedColumn Is gv.Columns(COL_UOM_COLUMN) Then


                ' The UOM cell must not be Nothing, because ToString is called on it directly; a
                ' blank unit is not added to the table.
                If gv.GetRowCellValue(gv.FocusedRowHandle, COL_UOM).ToString.Trim <> String.Empty Then
                    AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, COL_UOM).ToString.Trim)
                End If

                ' The filter is built after the current unit is registered, so that unit is
                ' already in the table the filter uses.
                SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
            End If

        End If
    End Sub
#End Region
End Class
