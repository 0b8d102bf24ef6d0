' Saves a sales return from this form. It checks the input, builds a master row, one revision row
' and one detail row for each line of the inventory and non-inventory grids, and passes them with
' the attachments to clsNewSalesReturn.Save. IsSavedSalesReturnOK drives the save.
' ContructValueForRevDetail and ContructValueForRevDetailNonInventory each turn one grid row into
' a detail record. UpdateBackTOLHSList then syncs the lookup and the left-hand list grids. The
' fields m_strTxnNo, m_intRevTxnNo, m_strRevisionNo, m_dtAttachment and m_FromConvertToInfo carry
' the results of one save into the next, so a later save sends the identifiers returned by the
' earlier one.
Imports eStockCardCustomReport
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Chronos.EStockCard.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports System.Globalization.CultureInfo

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"
    ''' <summary>
    ''' Header dataset; its pending changes are accepted only after a successful save.
    ''' </summary>
    Private m_dsSalesReturnHeader As DataSet
    ''' <summary>
    ''' Table 0 holds the rows of the left-hand transaction list; UpdateBackTOLHSList adds a row
    ''' here when a saved transaction is not yet listed.
    ''' </summary>
    Private m_dsLHS As DataSet  'LHS

    ''' <summary>
    ''' Revision transaction number returned by the last save; UpdateBackTOLHSList compares it with
    ''' -1 to tell whether anything has been saved yet.
    ''' </summary>
    Private m_intRevTxnNo As Integer
    Private m_strTxnNo As String
    ''' <summary>
    ''' Revision label of the last save, compared case-insensitively with txtrevision to decide
    ''' whether the stored revision number is reused.
    ''' </summary>
    Private m_strRevisionNo As String
    ''' <summary>
    ''' Copied when sent to Save and copied again when read back, so the form and the save object
    ''' never hold the same table instance.
    ''' </summary>
    Private m_dtAttachment As New DataTable
    ''' <summary>
    ''' Passed to Save and replaced with the value Save leaves on the save object.
    ''' </summary>
    Private m_FromConvertToInfo As SalesModuleConvertToInfo

#End Region

    ''' <summary>
    ''' Returns False without saving when VerifyInput is negative, otherwise True only if FTXN.Save
    ''' succeeds. UpdateBackTOLHSList runs after every save attempt, including a failed one.
    ''' </summary>
    Protected Function IsSavedSalesReturnOK() As Boolean

        Dim _TSODetailRow As clsNewSalesReturn.SalesReturnRevRelDetailTable = Nothing
        Dim bReturnValue As Boolean = True

        If Me.VerifyInput < 0 Then
            Return False
        End If

        Dim FTXN As New clsNewSalesReturn(iCARE.UsrProfile.SessionInfo.GlobalDBConnString)

        Dim FTXNMast As New clsNewSalesReturn.SalesReturnMasterTable
        FTXNMast.intCompanyID = iCARE.UsrProfile.SessionInfo.CompanyID

        ' An empty revision box reuses the stored revision number, and so does text equal to the
        ' last label ignoring case. Other text sends -1. Example: after saving "R1", typing "r1"
        ' reuses the number, while typing "R2" sends -1. m_strRevisionNo must be non-null when the
        ' box has text, since ToUpper is called on it.
        If txtrevision.Text.Trim = String.Empty Then
            FTXNMast.intRevTxnNo = m_intRevTxnNo
        Else
            If Not txtrevision.Text.Trim.ToUpper.Equals(m_strRevisionNo.ToUpper) Then
                FTXNMast.intRevTxnNo = -1
            Else
                FTXNMast.intRevTxnNo = m_intRevTxnNo
            End If
        End If

        FTXNMast.strTxnNo = m_strTxnNo
        FTXN.MasterRow = FTXNMast

        '*************************************************************
        '** Determine the currency rate used
        '*************************************************************
        Dim CurrRatio As Double = 0
        ' The rate is looked up only when a non-blank currency is selected. A result of 0, or no
        ' lookup at all, becomes 1, so the builders below never get a zero rate.
        If Not glkCurrency.EditValue Is Nothing Then
            If Not (glkCurrency.EditValue.ToString.Trim = String.Empty) Then
                CurrRatio = getTodayCurrencyRate(iCARE.UsrProfile.SessionInfo.GlobalDBConnString, _
                                    glkCurrency.EditValue.ToString, _
                                    iCARE.UsrProfile.SessionInfo.LocationCode, _
                                    iCARE.UsrProfile.SessionInfo.CompanyID)
            End If
        End If
        If CurrRatio = 0 Then
            CurrRatio = 1
        End If

        ' The revision row is filled from the form using the rate. ClearMasterRev and
        ' ClearRevDetail run before their adds on every save, so these collections are rebuilt
        ' from the current grids each time.
        Dim FPurOderRevDtl As New clsNewSalesReturn.SalesReturnRevRelTable
        ConstructValueForMasterRev(FPurOderRevDtl, CurrRatio)
        FTXN.ClearMasterRev()
        FTXN.AddMasterRev(FPurOderRevDtl)

        _TSODetailRow = Nothing
        FTXN.ClearRevDetail()

        ' Inventory rows are added first, then non-inventory rows, into the same detail
        ' collection. A grid with RowCount 0 adds nothing.
        For i As Integer = 0 To (gv.RowCount - 1)
            _TSODetailRow = New clsNewSalesReturn.SalesReturnRevRelDetailTable
            ContructValueForRevDetail(_TSODetailRow, i, CurrRatio)
            FTXN.AddRevDetail(_TSODetailRow)
        Next

        For i As Integer = 0 To (gvNonInventory.RowCount - 1)
            _TSODetailRow = New clsNewSalesReturn.SalesReturnRevRelDetailTable
            ContructValueForRevDetailNonInventory(_TSODetailRow, i, CurrRatio)
            FTXN.AddRevDetail(_TSODetailRow)
        Next
        ' A copy is sent so that changes made during Save reach m_dtAttachment only after a
        ' successful save.
        FTXN.AttachmentTable = m_dtAttachment.Copy

        FTXN.FromConvertToInfo = m_FromConvertToInfo

        ' On success the status becomes PREPARED only when there was no transaction number yet,
        ' i.e. on the first save. The returned transaction number, revision number and revision
        ' label are then stored. The revision box is filled only if it is still blank.
        If FTXN.Save Then ' Save Successfully
            If Me.m_strTxnNo = "" Then txtStatus.Text = "PREPARED"

            m_FromConvertToInfo = FTXN.FromConvertToInfo
            m_dtAttachment = FTXN.AttachmentTable.Copy
            m_strTxnNo = FTXN.MasterRow.strTxnNo
            m_intRevTxnNo = FTXN.MasterRow.intRevTxnNo
            m_strRevisionNo = FPurOderRevDtl.strRevisionNo
            If txtrevision.Text.Trim = String.Empty Then
                txtrevision.Text = FPurOderRevDtl.strRevisionNo
            End If

            txtTxnNo.Text = FTXN.MasterRow.strTxnNo

            FTXN = Nothing

            ' Controls are re-enabled according to the new status, and both datasets are marked
            ' unchanged. The chosen operation task is saved as the user's default, which needs
            ' glkOperationTask.EditValue to be non-null.
            Me.EnableControl(txtStatus.Text)
            m_dsSalesReturnHeader.AcceptChanges()
            Me.m_dsSalesReturnDetail.AcceptChanges()

            bReturnValue = True
            My.Settings.Default_SalesReturn_OPE = glkOperationTask.EditValue.ToString
            My.Settings.Save()


        Else
            bReturnValue = False
        End If
        ' Runs whether or not the save succeeded.
        UpdateBackTOLHSList()
        IsSavedSalesReturnOK = bReturnValue
    End Function


    ''' <summary>
    ''' Pushes the state of the current transaction into the lookup grid and the left-hand list.
    ''' Nothing is done when there is no transaction number and the revision number is -1, which is
    ''' the state before any save.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()
        ' Update back to LHS List.

        If Me.m_strTxnNo.Trim = "" AndAlso Me.m_intRevTxnNo = -1 Then
            Exit Sub
        End If

        Dim locDataRow As DataRow
        Dim _RowIndex As Integer = -1
        locDataRow = Nothing

        ' The lookup row is found by matching strRTNNo to the transaction number. Only an existing
        ' row is updated here; none is added.
        _RowIndex = glkSoReturnNo.Properties.View.LocateByValue(0, glkSoReturnNo.Properties.View.Columns("strRTNNo"), Me.m_strTxnNo)
        If glkSoReturnNo.Properties.View.IsValidRowHandle(_RowIndex) Then
            glkSoReturnNo.Properties.View.SetRowCellValue(_RowIndex, "intRevTxnNo", Me.m_intRevTxnNo)
            glkSoReturnNo.Properties.View.SetRowCellValue(_RowIndex, "STATUS", Me.txtStatus.Text)
            glkSoReturnNo.Properties.View.RefreshRow(_RowIndex)
        End If

        ' When the status filter is blank or equals the current status, the list row is updated,
        ' or added if missing. Otherwise the row is removed because it no longer matches the
        ' filter. Example: filter "PREPARED" with status "PREPARED" keeps the row. Or evaluates
        ' both sides.
        If cboStatus.Text.Trim = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then
            _RowIndex = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, Me.m_strTxnNo)
            If Me.GridViewTxnList.IsValidRowHandle(_RowIndex) Then
                GridViewTxnList.SetRowCellValue(_RowIndex, "intRevTxnNo", Me.m_intRevTxnNo)
                GridViewTxnList.SetRowCellValue(_RowIndex, "Status", txtStatus.Text)
                GridViewTxnList.RefreshRow(_RowIndex)
            Else
                ' After a save txtTxnNo shows the same number as m_strTxnNo, so strRTNNo and
                ' strTxnNo get the same value. Date is today's date, not a value read from the
                ' form.
                locDataRow = Me.m_dsLHS.Tables(0).NewRow
                locDataRow("strRTNNo") = txtTxnNo.Text
                locDataRow("strTxnNo") = m_strTxnNo
                locDataRow("Status") = txtStatus.Text
                locDataRow("Date") = Today
                locDataRow("intRevTxnNo") = m_intRevTxnNo
                m_dsLHS.Tables(0).Rows.Add(locDataRow)
            End If
        Else
            _RowIndex = GridViewTxnList.LocateByValue(0, Me.gcTxnNo, Me.m_strTxnNo)
            If GridViewTxnList.IsValidRowHandle(_RowIndex) Then
                GridViewTxnList.DeleteRow(_RowIndex)
                GridViewTxnList.PostEditor()
            End If
        End If

        ' Builds the list grid's layout the first time, when no data source is bound yet.
        If gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If
    End Sub

    ''' <summary>
    ''' Copies one row of gv, by row handle, into a detail record marked as an inventory item. The
    ''' intIdx cell must be non-null because ToString is called on it, and its text must convert to
    ''' an integer.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesReturn.SalesReturnRevRelDetailTable, _
                                            ByVal RowNumber As Integer, _
                                            ByVal CurrRatio As Double)

        _detailRow.intIdx = CType(gv.GetRowCellValue(RowNumber, "intIdx").ToString, Integer)
        'New Add On Value
        _detailRow.ItemType = "Inventory Item"
        _detailRow.strTxnNo = Common.GetString(gv.GetRowCellValue(RowNumber, "strTxnNo"))
        _detailRow.strTxnType = Common.GetString(gv.GetRowCellValue(RowNumber, "strTxnType"))
        _detailRow.strItemCode = Common.GetString(gv.GetRowCellValue(RowNumber, "strItemCode"))
        _detailRow.strItemDesc = Common.GetString(gv.GetRowCellValue(RowNumber, "strItemDesc"))
        _detailRow.SerialNo = Common.GetString(gv.GetRowCellValue(RowNumber, "SerialNo"))
        ' DeliveredDate is set only when the cell text is non-empty. Date.Parse uses the current
        ' culture, and text it cannot read throws.
        If Common.GetString(gv.GetRowCellValue(RowNumber, "DeliveredDate")) <> "" Then
            _detailRow.DeliveredDate = Date.Parse(Common.GetString(gv.GetRowCellValue(RowNumber, "DeliveredDate")))
        End If
        _detailRow.DeliveredQty = Common.GetDouble(gv.GetRowCellValue(RowNumber, "DeliveredQty"))
        _detailRow.ReturnedQty = Common.GetDouble(gv.GetRowCellValue(RowNumber, "ReturnedQty"))
        _detailRow.UOM = Common.GetString(gv.GetRowCellValue(RowNumber, "UOM"))
        _detailRow.Reason = Common.GetString(gv.GetRowCellValue(RowNumber, "Reason"))
        _detailRow.Action = Common.GetString(gv.GetRowCellValue(RowNumber, "Action"))

        _detailRow.strReserveCol1 = Common.GetString(gv.GetRowCellValue(RowNumber, "strReserveCol1"))
        _detailRow.strReserveCol2 = Common.GetString(gv.GetRowCellValue(RowNumber, "strReserveCol2"))

        _detailRow.strReserveCol3 = Common.GetString(gv.GetRowCellValue(RowNumber, "strReserveCol3"))
        _detailRow.strReserveCol4 = Common.GetString(gv.GetRowCellValue(RowNumber, "strReserveCol4"))

        _detailRow.strReserveCol5 = Common.GetString(gv.GetRowCellValue(RowNumber, "strReserveCol5"))
        _detailRow.strReserveCol6 = Common.GetString(gv.GetRowCellValue(RowNumber, "strReserveCol6"))

        _detailRow.dtReserveCol7 = Common.GetDateTime(gv.GetRowCellValue(RowNumber, "dtReserveCol7"))
        _detailRow.dtReserveCol8 = Common.GetDateTime(gv.GetRowCellValue(RowNumber, "dtReserveCol8"))

        _detailRow.bReserveCol9 = Common.GetBoolean(gv.GetRowCellValue(RowNumber, "bReserveCol9"))
        _detailRow.bReserveCol10 = Common.GetBoolean(gv.GetRowCellValue(RowNumber, "bReserveCol10"))

        _detailRow.BatchNo = Common.GetString(gv.GetRowCellValue(RowNumber, "BatchNo"))
        _detailRow.LotNo = Common.GetString(gv.GetRowCellValue(RowNumber, "LotNo"))
        _detailRow.Packing = Common.GetString(gv.GetRowCellValue(RowNumber, "Packing"))
        _detailRow.ProdStage = Common.GetString(gv.GetRowCellValue(RowNumber, "ProdStage"))
        _detailRow.WoNo = Common.GetString(gv.GetRowCellValue(RowNumber, "WoNo"))

        _detailRow.ExpiryDate = Common.GetDateTime(gv.GetRowCellValue(RowNumber, "ExpiryDate"))
        _detailRow.ProduceDate = Common.GetDateTime(gv.GetRowCellValue(RowNumber, "ProduceDate"))

        _detailRow.strLctCode = Common.GetString(gv.GetRowCellValue(RowNumber, "strLctCode"))

        _detailRow.StoredItemCode = Common.GetString(gv.GetRowCellValue(RowNumber, "StoredItemCode"))
        _detailRow.StoredItemUOM = Common.GetString(gv.GetRowCellValue(RowNumber, "StoredItemUOM"))

        ' The company ID comes from the session, not from the grid row.
        _detailRow.intCompanyID = iCARE.UsrProfile.SessionInfo.CompanyID

        _detailRow.Sono = txtSoNo.Text.Trim()

        ' SotxnNo is set from the latest revision for the sales order number in txtSoNo only when
        ' GetFromTypeUsingSearchByValue returns an empty string. Any other result leaves it unset.
        If GetFromTypeUsingSearchByValue() = "" Then
            _detailRow.SotxnNo = SalesComm.GetLatestRevision(iCARE.UsrProfile.SessionInfo.GlobalDBConnString, _
                                                            "", _
                                                            txtSoNo.Text.Trim, _
                                                            iCARE.UsrProfile.SessionInfo.CompanyID)
        ElseIf GetFromTypeUsingSearchByValue() = "" Then
            _detailRow.SotxnNo = SalesComm.GetLatestRevision(iCARE.UsrProfile.SessionInfo.GlobalDBConnString, _
                                                           "", _
                                                           txtSoNo.Text.Trim, _
                                                           iCARE.UsrProfile.SessionInfo.CompanyID)
        End If

        _detailRow.GenSerialNo = Common.GetString(gv.GetRowCellValue(RowNumber, "GenSerialNo"))
        _detailRow.StoreQty = Common.GetDouble(gv.GetRowCellValue(RowNumber, "StoreQty"))

        _detailRow.MoreDesc = Common.GetString(gv.GetRowCellValue(RowNumber, "MoreDesc"))

    End Sub

    ''' <summary>
    ''' Same mapping as ContructValueForRevDetail for gvNonInventory, but with fewer columns: there
    ''' are no serial, delivered, reserve 7 to 10, stored-item, company or store-quantity values.
    ''' Rows are tagged as non-inventory items and take intRevTxnNo from the form's last saved
    ''' revision number.
    ''' </summary>
    Protected Sub ContructValueForRevDetailNonInventory(ByRef _detailRow As clsNewSalesReturn.SalesReturnRevRelDetailTable, _
                                            ByVal RowNumber As Integer, _
                                            ByVal CurrRatio As Double)

        _detailRow.intIdx = CType(gvNonInventory.GetRowCellValue(RowNumber, "intIdx").ToString, Integer)

        _detailRow.intRevTxnNo = m_intRevTxnNo
        'New Add On Value
        _detailRow.ItemType = "Non Inventory Item"
        _detailRow.strTxnNo = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strTxnNo"))
        _detailRow.strTxnType = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strTxnType"))
        _detailRow.strItemCode = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strItemCode"))
        _detailRow.strItemDesc = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strItemDesc"))

        _detailRow.ReturnedQty = Common.GetDouble(gvNonInventory.GetRowCellValue(RowNumber, "ReturnedQty"))
        _detailRow.UOM = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "UOM"))

        _detailRow.strReserveCol1 = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol1"))
        _detailRow.strReserveCol2 = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol2"))

        _detailRow.strReserveCol3 = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol3"))
        _detailRow.strReserveCol4 = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol4"))

        _detailRow.strReserveCol5 = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol5"))
        _detailRow.strReserveCol6 = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol6"))

        _detailRow.BatchNo = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "BatchNo"))
        _detailRow.LotNo = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "LotNo"))
        _detailRow.Packing = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "Packing"))
        _detailRow.ProdStage = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "ProdStage"))
        _detailRow.WoNo = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "WoNo"))

        _detailRow.ExpiryDate = Common.GetDateTime(gvNonInventory.GetRowCellValue(RowNumber, "ExpiryDate"))
        _detailRow.ProduceDate = Common.GetDateTime(gvNonInventory.GetRowCellValue(RowNumber, "ProduceDate"))

        _detailRow.strLctCode = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strLctCode"))


        _detailRow.Sono = txtSoNo.Text.Trim()

        ' Same condition and lookup as the inventory builder: SotxnNo is filled only when the
        ' from-type lookup returns an empty string.
        If GetFromTypeUsingSearchByValue() = "" Then
            _detailRow.SotxnNo = SalesComm.GetLatestRevision(iCARE.UsrProfile.SessionInfo.GlobalDBConnString, _
                                                            "", _
                                                            txtSoNo.Text.Trim, _
                                                            iCARE.UsrProfile.SessionInfo.CompanyID)
        ElseIf GetFromTypeUsingSearchByValue() = "" Then
            _detailRow.SotxnNo = SalesComm.GetLatestRevision(iCARE.UsrProfile.SessionInfo.GlobalDBConnString, _
                                                           "", _
                                                           txtSoNo.Text.Trim, _
                                                           iCARE.UsrProfile.SessionInfo.CompanyID)
        End If

        _detailRow.MoreDesc = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "MoreDesc"))

    End Sub

End Class
