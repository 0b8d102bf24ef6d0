' Handles the invoice form's detail grid and transaction loading: deleting detail lines, caching
' item units of measure, clearing and closing the form, adding customers on the fly, dispatching
' searches, and loading a saved invoice. GetTxnMasterRow drives a load by fetching master, detail
' and attachment data through clsNewSalesInvoice, then hands the detail to PopulateTxnDetailData.
' That method copies the detail into m_dsSalesInvoiceDetail, binds the grid, fills the UOM cache
' and recomputes totals. The invoice number and revision stored by GetTxnMasterRow are set before
' the detail is populated, because PopulateTxnDetailData reads them to decide whether to fetch the
' paid amount.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds an "ItemUOM" table keyed on item code plus UOM, and a "HashTbl" cache of
    ''' Parameter/Values rows that AddUOMIntoHashTbl fills per item code.
    ''' </summary>
    Private m_dsItemUOM As DataSet
    Private m_dsCustomer As DataSet
    ''' <summary>
    ''' Revision transaction number of the loaded invoice; PopulateTxnDetailData treats -1 as no
    ''' saved invoice.
    ''' </summary>
    Private m_intInvoiceRevTxnNo As Integer
    Private m_strInvoiceNoRevision As String
    ''' <summary>
    ''' Attachment rows of the loaded invoice; emptied in place when a load finds none.
    ''' </summary>
    Private m_dtAttachment As New DataTable
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow when numbering loaded detail rows.
    ''' </summary>
    Private m_intDetailRowNo As Integer


    ''' <summary>
    ''' Deletes the focused detail line. If the detail dataset has rows, every row sharing the
    ''' focused LineNo is marked deleted; otherwise the grid's own data row is deleted. Negative
    ''' handles, such as group rows, do nothing.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim intRowHandle As Integer = -1

        intRowHandle = gv.FocusedRowHandle

        If intRowHandle >= 0 Then
            Dim dr As DataRow()
            Dim intLineNo As Integer = Integer.Parse(gv.GetRowCellValue(intRowHandle, "LineNo").ToString)
            Dim row As DataRow
            If Not m_dsSalesInvoiceDetail Is Nothing AndAlso m_dsSalesInvoiceDetail.Tables.Count > 0 AndAlso m_dsSalesInvoiceDetail.Tables(0).Rows.Count > 0 Then
                ' The number is quoted in the filter, so LineNo 3 gives "LineNo = '3'" and the
                ' expression engine converts it for comparison.
                dr = m_dsSalesInvoiceDetail.Tables(0).[Select]("LineNo = '" & intLineNo & "'")
                If Not dr Is Nothing AndAlso dr.Length > 0 Then
                    For Each row In dr
                        If row.RowState <> DataRowState.Deleted Then
                            row.Delete()
                        End If
                    Next
                End If
            Else
                gv.GetDataRow(intRowHandle).Delete()
            End If

            ' Totals are recomputed because a line has left the grid.
            CalculateNetAmount(0)
        End If

    End Sub
    ''' <summary>
    ''' Queries the database only when HashTbl has no row for this item code, so repeat calls for
    ''' the same item are served from the cache.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        Dim drHashTbl As DataRow()
        drHashTbl = Me.m_dsItemUOM.Tables("HashTbl").[Select]("Parameter = '" & SafeSqlLiteral(ItemCode).Trim & "'")

        If drHashTbl.Length = 0 Then
            Dim ds As DataSet = Nothing
            ds = LookupItemUOM(m_DBSetting, DBSvrType, ItemCode, False, Nothing)
            If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                Dim dr As DataRow
                For Each dr In ds.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        Dim row As DataRow = Nothing
                        ' Find with two values needs the ItemUOM primary key to be item code then
                        ' UOM; only UOMs not already in ItemUOM are added to HashTbl.
                        row = Me.m_dsItemUOM.Tables("ItemUOM").Rows.Find(New String() {dr.Item("ItemCode").ToString, dr.Item("UOM").ToString})
                        If row Is Nothing Then
                            Dim drItemUOM As DataRow = Nothing
                            drItemUOM = Me.m_dsItemUOM.Tables("HashTbl").NewRow
                            drItemUOM.Item("Parameter") = dr.Item("ItemCode").ToString
                            drItemUOM.Item("Values") = dr.Item("UOM").ToString
                            Me.m_dsItemUOM.Tables("HashTbl").Rows.Add(drItemUOM)
                        End If
                    End If
                Next
            End If
            ds = Nothing
        End If
    End Sub


    Private Sub RepcmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RepcmdDelete.Click
        RemoveRecordFromListByRowHandle()
    End Sub

    ''' <summary>
    ''' Resets the form to a blank invoice and ends in Normal screen mode.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClear.Click
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ResetGridLookup()
        InitDefaultValue()
        ClearSearchPanel()
        EnableControl(String.Empty)
        EnableOrDisableIfSONOExists(True)
        m_ScreenMode = ScreenMode.Normal
        ResetViewPanel()
    End Sub


    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub glkCustomer_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles glkCustomer.EditValueChanged
        If glkCustomer.EditValue Is Nothing Then Exit Sub
        If glkCustomer.EditValue.ToString.Trim = String.Empty Then Exit Sub
        ' After the new-customer form closes, the selected customer info is still read using the
        ' current edit value.
        If glkCustomer.EditValue.ToString.Equals(ADD_NEW_VALUE) Then
            AddNewCustomerOnFly()
        End If
        GetSelectedCustomerInfo(glkCustomer.EditValue.ToString)
    End Sub

    ''' <summary>
    ''' Opens the customer form modally on a blank row built from the customer schema, then reloads
    ''' both customer lookups so any newly saved customer can be picked.
    ''' </summary>
    Protected Sub AddNewCustomerOnFly()
        Dim frm As XtraFrmCustomer
        Dim dsTemp As New DataSet
        dsTemp = LookupCustomerSchema(m_DBSetting, DBSvrType)
        Dim row As DataRow = dsTemp.Tables(0).NewRow
        frm = New XtraFrmCustomer
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.OriginalDs = dsTemp
        frm.FocusedRow = row
        frm.TableMode = TABLE_MODE
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing

        dsTemp.Dispose()
        dsTemp = Nothing
        PopulateCustomerLookup(m_DBSetting, DBSvrType, glkCustomer, m_dsCustomer, True)
        PopulateCustomerLookup(m_DBSetting, DBSvrType, glkSearchCustomer, m_dsCustomer, True)
    End Sub

    Private Sub cmdShowCustForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowCustForm.Click
        Me.lycMain.ShowCustomizationForm()
    End Sub

    ''' <summary>
    ''' The search type is matched by the position of its text in cmbSearchBy: 0 delivery orders, 1
    ''' pickings, 2 sales details, 3 invoice details. Any other value runs no search, and reordering
    ''' the items changes which search runs.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        Dim strType As String = cmbSearchBy.EditValue.ToString

        Select Case strType
            Case cmbSearchBy.Properties.Items(0).ToString
                GetSalesDeliveryOrderDetail(sender)
            Case cmbSearchBy.Properties.Items(1).ToString
                GetSalesPickings(sender)
            Case cmbSearchBy.Properties.Items(2).ToString
                GetSalesDetails(sender)
            Case cmbSearchBy.Properties.Items(3).ToString
                GetSalesInvoiceDetail(sender)
        End Select
    End Sub

    ''' <summary>
    ''' Loads a saved invoice chosen from a search row into the header, detail grid and attachment
    ''' link, then recomputes totals.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        Dim strInvoiceNo As String = SelectedRow.Item(INV_HdrTbl.INVOICENO).ToString,
        intRevTxnNo As Integer = CInt(SelectedRow.Item(INV_HdrTbl.REVISIONTXNNO)),
        strSONO As String = SelectedRow.Item(INV_HdrTbl.SONO).ToString

        Dim gettxncrt As New clsNewSalesInvoice.GetTxnCriteria
        gettxncrt.intRevTxnNo = intRevTxnNo
        gettxncrt.strInvoiceNo = strInvoiceNo
        gettxncrt.strSONO = strSONO
        gettxncrt.strType = INV_HdrTbl.TYPE

        Dim objgettxn As New clsNewSalesInvoice(m_DBSetting)
        Dim ds As DataSet
        Dim dsSODetail As DataSet
        Dim dsAttachment As DataSet

        ds = objgettxn.GetTransactionMaster(gettxncrt)
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            PopulateTxnMasterData(ds)
            ' These are set only when a master row was returned, so an empty master result leaves
            ' the previous values in place.
            m_strInvoiceNoRevision = strInvoiceNo
            m_intInvoiceRevTxnNo = intRevTxnNo
            m_strInvoiceRevision = txtRevision.Text.Trim
        End If

        dsSODetail = objgettxn.GetTransactionDetail(gettxncrt)
        If Not dsSODetail Is Nothing AndAlso dsSODetail.Tables.Count > 0 AndAlso dsSODetail.Tables(0).Rows.Count > 0 Then
            ' Rows are numbered before binding so the grid shows the assigned numbers.
            GiveNumberToEachMasterRow(dsSODetail, m_intDetailRowNo)
            PopulateTxnDetailData(dsSODetail)
        Else
            ClearGridDetail()
        End If

        dsAttachment = objgettxn.GetTransactionAttachment(gettxncrt)
        If Not dsAttachment Is Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
            ' A copy keeps the form's attachment table separate from the fetched dataset; the link
            ' editor gets a further copy.
            m_dtAttachment = dsAttachment.Tables(0).Copy
        Else
            m_dtAttachment.Rows.Clear()
        End If
        PopulateHyperLinkLookupHeader(HyperLinkEditAttachment, m_dtAttachment.Copy)

        PopulateConvertToInfo()
        objgettxn = Nothing
        glkCustomer.Focus()

        CalculateNetAmount(0)
    End Sub


    ''' <summary>
    ''' Replaces the detail dataset with a copy of the loaded table and binds it to the grid through
    ''' a view.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        m_dsSalesInvoiceDetail.Tables.Clear()
        m_dsSalesInvoiceDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsSalesInvoiceDetail.Tables(0).TableName = [MODULE]

        Dim mgr As New DataViewManager(m_dsSalesInvoiceDetail)
        Dim dv As DataView
        dv = mgr.CreateDataView(m_dsSalesInvoiceDetail.Tables(SD_DtlTbl.TABLENAME))

        ' Clearing the data source first makes the grid rebind even if the view looks unchanged.
        gc.DataSource = Nothing
        gc.DataSource = dv

        gc.ForceInitialize()
        Dim dr As DataRow

        For Each dr In m_dsSalesInvoiceDetail.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted Then
                AddUOMIntoHashTbl(dr.Item(SD_DtlTbl.ITEMCODE).ToString)
            End If
        Next

        CallCalculateLineTotal()
        AddFormatToGridColumn()
        Dim dblReceiveAmount As Double = 0

        ' The paid amount is read only for an invoice that already exists.
        If m_intInvoiceRevTxnNo <> -1 AndAlso m_strInvoiceNoRevision <> NEW_INVOICE_NO Then
            txtReceiveAmount.Text = clsNewSalesInvoicePayment.GetPaidAmount(m_DBSetting, m_intInvoiceRevTxnNo).ToString
        End If

        CalculateNetAmount(0)

        ' Accepting changes last makes the loaded rows the unchanged baseline, so later edits and
        ' deletions show against it.
        m_dsSalesInvoiceDetail.AcceptChanges()

    End Sub

End Class
