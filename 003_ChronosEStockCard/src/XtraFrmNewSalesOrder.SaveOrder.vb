' Saves the sales order being edited and keeps the form's lists in step with the result.
' IsSavedSalesOrder stops early if VerifyInput is negative, works out one currency ratio and
' passes it to ConstructValueForMasterRev (the revision header) and to ContructValueForRevDetail
' (one call per grid row). It loads both into a clsNewSalesOrder and calls Save. On success it
' copies the order number, revision number, revision text and attachments back into form fields,
' which later saves and UpdateBackTOLHSList read. UpdateBackTOLHSList changes the order lookup and
' the left-hand list, which CreateLHSGridTableStyle builds and binds.
Imports System.Drawing.Image
Imports FTPConnection
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Locator
Imports DevExpress.XtraGrid
Partial Public Class XtraFrmNewSalesOrder
    Inherits XtraForm

#Region "UserDefine Function"
    ''' <summary>
    ''' The TxnList table and its five columns are created only when the dataset has no tables, so a
    ''' repeat call keeps the existing rows. Each call still binds a new DataView and sets the
    ''' captions again. Columns added by name only are of type String.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()
        If m_LHSList Is Nothing Then m_LHSList = New DataSet
        If m_LHSList.Tables.Count = 0 Then
            m_LHSList.Tables.Add("TxnList")

            'TxnList
            '------------------
            ' Create Columns
            '------------------
            m_LHSList.Tables("TxnList").Columns.Add("strTxnNo")
            m_LHSList.Tables("TxnList").Columns.Add("RefTxn")
            m_LHSList.Tables("TxnList").Columns.Add("strStatus")
            m_LHSList.Tables("TxnList").Columns.Add("TxnDate")
            m_LHSList.Tables("TxnList").Columns.Add("intRevTxnNo")
        End If
        Dim dataView1 As DataView
        Dim dvManager As New DataViewManager(m_LHSList)

        dataView1 = dvManager.CreateDataView(m_LHSList.Tables(0))
        gcTxnList.DataSource = dataView1

        ' Forcing initialisation creates the grid columns from the bound table now, so the lookups
        ' by field name below can find them.
        gcTxnList.ForceInitialize()
        GridViewTxnList.Columns("strTxnNo").Caption = "SO#"
        GridViewTxnList.Columns("RefTxn").Caption = "Quot  #"
        GridViewTxnList.Columns("strStatus").Caption = "Status"
        GridViewTxnList.Columns("TxnDate").Caption = "Date"
        GridViewTxnList.Columns("intRevTxnNo").Caption = "Rev#"

        GridViewTxnList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Returns False without saving when VerifyInput is negative, and False when Save fails. In
    ''' both save outcomes the lists are still refreshed through UpdateBackTOLHSList at the end.
    ''' </summary>
    Protected Function IsSavedSalesOrder() As Boolean
        IsSavedSalesOrder = True
        If Me.VerifyInput < 0 Then Return False


        Dim newSalesOrder As New clsNewSalesOrder(DBConString)
        Dim newRevdetail As clsNewSalesOrder.SalesOrderRevRelDetailTable = Nothing

        Dim MasterRecord As New clsNewSalesOrder.SalesOrderMasterTable
        MasterRecord.intCompanyID = GlobalVar.CompanyID

        ' Sets the revision the master record points to. An empty box or the same text as the last
        ' saved revision keeps m_iRevTxnNo. Different text, compared trimmed and
        ' case-insensitively, gives -1. For example, saved "1" and typed "2" gives -1, while typed
        ' " 1 " keeps the current number.
        If Me.txtRevision.Text.Trim = String.Empty Then

            MasterRecord.intRevTxnNo = m_iRevTxnNo

        Else

            If Not txtRevision.Text.Trim.ToUpper.Equals(m_strRevisioNo.ToUpper) Then

                MasterRecord.intRevTxnNo = -1

            Else

                MasterRecord.intRevTxnNo = m_iRevTxnNo

            End If

        End If

        MasterRecord.strTxnNo = m_strSalesOrderNo

        newSalesOrder.MasterRow = MasterRecord


        ' With no currency chosen, or no rate found, the ratio becomes 1, so local amounts equal
        ' the entered amounts instead of being zeroed.
        Dim CurrRatio As Double = 0
        If Me.glkCurrency.EditValue IsNot Nothing AndAlso _
        Me.glkCurrency.EditValue.ToString.Trim <> String.Empty Then
            CurrRatio = Common.getTodayCurrencyRate(DBConString, Me.glkCurrency.EditValue.ToString, GlobalVar.CurrencyCode, GlobalVar.CompanyID)
        End If

        'incase found no currency rate
        If CurrRatio = 0 Then CurrRatio = 1
        'Reconstruct the value
        Dim tblMasterRevInfo As New clsNewSalesOrder.SalesOrderRevRelTable

        Me.ConstructValueForMasterRev(tblMasterRevInfo, CurrRatio)


        ' Clearing before adding leaves exactly one revision header and one detail per grid row to
        ' be saved.
        newSalesOrder.ClearMasterRev()
        newSalesOrder.AddMasterRev(tblMasterRevInfo)
        newRevdetail = Nothing
        newSalesOrder.ClearRevDetail()
        Dim rowCount As Integer
        ' Each row gv currently reports becomes one detail record, converted with the same ratio
        ' as the header.
        For rowCount = 0 To gv.RowCount - 1
            newRevdetail = New clsNewSalesOrder.SalesOrderRevRelDetailTable
            ContructValueForRevDetail(newRevdetail, rowCount, CurrRatio)
            newSalesOrder.AddRevDetail(newRevdetail)
        Next

        ' A copy is passed, so the form's attachment table only changes when a successful save
        ' copies the result back.
        newSalesOrder.AttachmentTable = m_tblAttachmentTable.Copy

        newSalesOrder.FromConvertToInfo = m_FromConvertToInto

        If newSalesOrder.Save() Then
            ' The empty GUID marks an order never saved, so a first save shows Draft. This check
            ' must come before m_strSalesOrderNo is overwritten below.
            If m_strSalesOrderNo = Common.EMPTY_GUID Then
                txtStatus.Text = "Draft"
            End If

            m_FromConvertToInto = newSalesOrder.FromConvertToInfo
            m_tblAttachmentTable = newSalesOrder.AttachmentTable.Copy
            m_strSalesOrderNo = newSalesOrder.MasterRow.strTxnNo
            m_iRevTxnNo = newSalesOrder.MasterRow.intRevTxnNo
            ' Storing the saved revision text makes the next save's comparison treat it as
            ' unchanged.
            m_strRevisioNo = tblMasterRevInfo.strRevisionNo

            If Me.txtRevision.Text.Trim = String.Empty Then
                Me.txtRevision.Text = tblMasterRevInfo.strRevisionNo
            End If

            Me.txtTxnNo.Text = newSalesOrder.MasterRow.strTxnNo

            newSalesOrder = Nothing
            EnableControl(Me.txtStatus.Text)

            ' The ship-to and detail data are marked unchanged only after a successful save, so a
            ' failed save keeps the pending edits.
            mtblSOshipto.AcceptChanges()
            m_dsSalesOrderDetail.AcceptChanges()
            XtraMessageBox.Show(Me.LookAndFeel, _
                    My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
        Else
            IsSavedSalesOrder = False
            XtraMessageBox.Show(Me.LookAndFeel, _
                    My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)

        End If

        ' Runs after both outcomes. On failure the fields still hold the previous values.
        UpdateBackTOLHSList()

    End Function

    ''' <summary>
    ''' Does nothing for an unsaved order whose revision is -1. Otherwise it writes the revision
    ''' number and status into the matching order lookup row. The left-hand list is then updated or
    ''' extended when the status filter is blank or equals the current status, and loses its row
    ''' when it no longer matches.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()

        If m_strSalesOrderNo.Trim = Common.EMPTY_GUID AndAlso _
        m_iRevTxnNo = -1 Then Exit Sub

        Dim fi As Integer = -1
        Dim returnRow As DataRow = Nothing
        ' LocateByValue searches from the first row and returns a handle that IsValidRowHandle
        ' rejects when no row matches, so a missing order is simply skipped.
        fi = Me.glkSONo.Properties.View.LocateByValue(0, _
                                  Me.glkSONo.Properties.View.Columns("strTxnNo"), m_strSalesOrderNo)

        If Me.glkSONo.Properties.View.IsValidRowHandle(fi) Then
            Me.glkSONo.Properties.View.SetRowCellValue(fi, "intRevTxnNo", m_iRevTxnNo)
            Me.glkSONo.Properties.View.SetRowCellValue(fi, "strStatus", Me.txtStatus.Text)
            Me.glkSONo.Properties.View.RefreshRow(fi)
        End If

        'Left hand side List
        If Me.cboStatus.Text.Trim = String.Empty Or Me.txtStatus.Text.Equals(Me.cboStatus.Text) Then
            fi = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, m_strSalesOrderNo)
            If Me.GridViewTxnList.IsValidRowHandle(fi) Then
                Me.GridViewTxnList.SetRowCellValue(fi, "intRevTxnNo", m_iRevTxnNo)
                Me.GridViewTxnList.SetRowCellValue(fi, "strStatus", Me.txtStatus.Text)
                Me.GridViewTxnList.RefreshRow(fi)
            Else 'new txn add to list
                ' A row not yet listed is added with today's date, the displayed transaction
                ' number and the internal order number.
                returnRow = m_LHSList.Tables(0).NewRow
                returnRow("strTxnNo") = Me.txtTxnNo.Text
                returnRow("RefTxn") = m_strSalesOrderNo
                returnRow("strStatus") = Me.txtStatus.Text
                returnRow("TxnDate") = Today
                returnRow("intRevTxnNo") = m_iRevTxnNo
                m_LHSList.Tables(0).Rows.Add(returnRow)
            End If
        Else
            ' The status filter no longer matches this order's status, so its row is removed from
            ' the left-hand list.
            fi = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, m_strSalesOrderNo)
            If Me.GridViewTxnList.IsValidRowHandle(fi) Then
                Me.GridViewTxnList.DeleteRow(fi)
                Me.GridViewTxnList.PostEditor()
            End If
        End If

        ' If the grid was never bound, it is bound now. The existing table is reused, because
        ' CreateLHSGridTableStyle only builds one when none exists.
        If Me.gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If

    End Sub

    ''' <summary>
    ''' Copies one grid row into a detail record. Most numeric cells are assigned only when their
    ''' text is non-empty, otherwise the record keeps its own default.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesOrder.SalesOrderRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)
        _detailRow.intRevTxnNo = m_iRevTxnNo

        _detailRow.strItemCode = Me.gv.GetRowCellValue(RowNumber, Me.gcItem).ToString
        _detailRow.MoreDesc = Me.gv.GetRowCellValue(RowNumber, Me.gcMoreDesc).ToString
        _detailRow.dlbQty = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, Me.gcQty).ToString)
        _detailRow.strUOM = Me.gv.GetRowCellValue(RowNumber, Me.gcItemUOM).ToString
        If Me.gv.GetRowCellValue(RowNumber, "dblDiscount").ToString <> String.Empty Then _detailRow.dblDiscount = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, "dblDiscount").ToString)
        If Me.gv.GetRowCellValue(RowNumber, "dblItemPrice").ToString <> String.Empty Then _detailRow.dblItemPrice = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, "dblItemPrice").ToString)
        If Me.gv.GetRowCellValue(RowNumber, "dblLineTotal").ToString <> String.Empty Then _detailRow.dblLineTotal = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, "dblLineTotal").ToString)

        ' Every detail carries the header currency as source, the company currency as target and
        ' the header's ratio.
        _detailRow.strFromCurr = Me.glkCurrency.EditValue.ToString.Trim
        _detailRow.strToCurr = GlobalVar.CurrencyCode
        _detailRow.dblCurrRatio = CurrRatio

        ' The local line total is the grid value times the ratio, for example 100 at ratio 3.5 is
        ' stored as 350.
        If Me.gv.GetRowCellValue(RowNumber, "dblLocalLineTotal").ToString <> String.Empty Then _detailRow.dblLocalLineTotal = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, "dblLocalLineTotal").ToString) * CurrRatio
        If Me.gv.GetRowCellValue(RowNumber, "dblReserveCol1").ToString <> String.Empty Then _detailRow.dblReserveCol1 = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, "dblReserveCol1").ToString)
        If Me.gv.GetRowCellValue(RowNumber, "dblReserveCol2").ToString <> String.Empty Then _detailRow.dblReserveCol2 = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, "dblReserveCol2").ToString)
        _detailRow.strReserveCol3 = Me.gv.GetRowCellValue(RowNumber, "strReserveCol3").ToString
        _detailRow.strReserveCol4 = Me.gv.GetRowCellValue(RowNumber, "strReserveCol4").ToString
        _detailRow.strReserveCol5 = Me.gv.GetRowCellValue(RowNumber, "strReserveCol5").ToString

        _detailRow.IntCompanyID = GlobalVar.CompanyID

        ' Tax values go through Common.GetString and GetDouble on the raw cell value instead of
        ' the empty-text check used above.
        _detailRow.TaxScheme = Common.GetString(Me.gv.GetRowCellValue(RowNumber, "TaxScheme"))
        _detailRow.TaxAmount = Common.GetDouble(Me.gv.GetRowCellValue(RowNumber, "TaxAmount"))

    End Sub

    ''' <summary>
    ''' Fills the revision header from the form controls. Unselected lookups fall back to defaults:
    ''' empty customer fields, the company currency and "&lt;None&gt;" for the sales rep.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewSalesOrder.SalesOrderRevRelTable, ByVal Ratio As Double)

        If Me.glkCustomer.EditValue IsNot Nothing AndAlso _
        Me.glkCustomer.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strCustCode = Me.glkCustomer.EditValue.ToString
            _MasterRevInFo.strCustName = Me.glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If

        _MasterRevInFo.strContact = Me.cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = Me.txtCustTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = Me.txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = Me.MemoBilLTo.Text.Trim
        _MasterRevInFo.strCustPoNo = Me.txtCustPo.Text.Trim

        If Me.glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = Me.glkPaymentTerm.EditValue.ToString.Trim
        End If

        If Me.glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = GlobalVar.CurrencyCode
        Else
            _MasterRevInFo.strCurrency = Me.glkCurrency.EditValue.ToString.Trim
        End If

        _MasterRevInFo.cRatio = Ratio


        ' A saved ship-to row takes priority. Without one, ship-to copies the bill-to text only
        ' when the same-as-billing box is checked, otherwise it is empty.
        If mtblSOshipto IsNot Nothing AndAlso _
        mtblSOshipto.Tables.Count > 0 AndAlso _
        mtblSOshipto.Tables(0).Rows.Count > 0 Then

            _MasterRevInFo.strShipTo = mtblSOshipto.Tables(0).Rows(0)("strShipTo").ToString

        Else
            If Me.ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = Me.MemoBilLTo.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        If Me.glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = "<None>"
        Else
            _MasterRevInFo.strSalesRep = Me.glkSalesInCharge.EditValue.ToString.Trim
        End If

        If mtblSOshipto IsNot Nothing AndAlso _
        mtblSOshipto.Tables.Count > 0 AndAlso _
        mtblSOshipto.Tables(0).Rows.Count > 0 Then
            ' A null flag in the ship-to row falls back to the checkbox.
            If Convert.IsDBNull(mtblSOshipto.Tables(0).Rows(0)("bShipToSame")) Then
                _MasterRevInFo.bShipToSame = Me.ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = CBool(mtblSOshipto.Tables(0).Rows(0)("bShipToSame"))
            End If
        Else
            _MasterRevInFo.bShipToSame = Me.ChkShipSameBill.Checked
        End If
        ' The form's m_iRevTxnNo decides this, not the master record's value. With no revision yet
        ' the header is Draft whatever the status box shows.
        If m_iRevTxnNo = -1 Then
            _MasterRevInFo.strStatus = "Draft"
        Else
            _MasterRevInFo.strStatus = Me.txtStatus.Text.Trim
        End If

        ' Joins the chosen day with the current time of day through the culture's short date and
        ' time strings, so precision follows the short time format.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(Me.dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)

        ' An empty revision box saves as "1", and IsSavedSalesOrder then shows that text in the
        ' box.
        If Me.txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "1"
        Else
            _MasterRevInFo.strRevisionNo = Me.txtRevision.Text.Trim
        End If

        _MasterRevInFo.TaxTxnAmount = Common.GetDouble(Me.txtTxnTaxAmount.EditValue)

        ' Creator and modifier are both set to the current user on every save.
        _MasterRevInFo.strModUser = GlobalVar.UserInfo.UserID
        _MasterRevInFo.strCreator = GlobalVar.UserInfo.UserID

        _MasterRevInFo.dtModDate = DateTime.Parse(Today.ToShortDateString & " " & Now.ToShortTimeString)
        _MasterRevInFo.dtRequestDeliveryDate = DateTime.Parse(Me.dtpReqDelivery.EditValue.ToString)

        ' Price and tax schemes are set only when selected. The stored value must parse as an
        ' integer.
        If Me.glkPriceScheme.EditValue IsNot Nothing AndAlso _
        Me.glkPriceScheme.EditValue.ToString <> String.Empty Then
            _MasterRevInFo.intPriceScheme = Integer.Parse(Me.glkPriceScheme.EditValue.ToString)
        End If


        If Me.glkTaxScheme.EditValue IsNot Nothing AndAlso _
        Me.glkTaxScheme.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.intTaxScheme = Integer.Parse(Me.glkTaxScheme.EditValue.ToString)
        End If

        _MasterRevInFo.strRemark = Me.MemoRemark.Text

        ' Charges, deposit and net amount are assigned only when their boxes have text.
        If Me.txtDeliveryCharges.Text.Trim <> String.Empty Then

            _MasterRevInFo.dblDeliveryCharges = Common.GetDouble(Me.txtDeliveryCharges.Text.Trim)

        End If

        If Me.txtLessDeposit.Text.Trim <> String.Empty Then

            _MasterRevInFo.dblLessDeposit = Common.GetDouble(Me.txtLessDeposit.Text.Trim)

        End If

        If Me.txtNetAmount.Text.Trim <> String.Empty Then

            _MasterRevInFo.dblNetAmount = Common.GetDouble(Me.txtNetAmount.Text.Trim)

        End If

        _MasterRevInFo.strReserveCol1 = Me.txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = Me.txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = Me.txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = Me.txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = Me.txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = Me.txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = Me.txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = Me.txtReserveCol8.Text.Trim

        ' Reserve dates are set only when the editor holds a value, using the same
        ' day-plus-current-time form as the transaction date.
        If Common.GetString(Me.dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = DateTime.Parse(Me.dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        If Common.GetString(Me.dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = DateTime.Parse(Me.dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' Spin values are passed through their text to GetDouble.
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(Me.spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(Me.spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(Me.spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(Me.spnReserveCol14.Value.ToString)

        _MasterRevInFo.strReserveCol15 = Me.MemoReserveCol15.Text
        _MasterRevInFo.intCompanyID = GlobalVar.CompanyID

    End Sub
#End Region
End Class
