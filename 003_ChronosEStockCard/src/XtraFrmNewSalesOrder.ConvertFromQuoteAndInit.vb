' Turns a sales quotation into a new, unsaved sales order on this form, fills customer details
' from a lookup, and sets up defaults, search and view mode. InitConvertFromData builds a one-row
' key table from objConvertToInfo and passes it to GetConvertSalesQuotaToSalesOrder. That method
' loads the quotation's master and detail through clsSalesQuotation, blanks the transaction
' number, resets the new-document values, numbers the detail rows and summarizes quantities.
' objConvertToInfo must already exist, which InitDefaultValue ensures, so InitDefaultValue has to
' run before any conversion. InitScreenMode reads m_dsGeneral, which InitConvertFromData is where
' this file builds it.
Imports Chronos.EStockCard.ClsResultSetting
Imports Chronos.EStockCard.clsConstant
Imports Chronos.EStockCard.CommFunc
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.clsReminder
Imports Chronos.EStockCard.clsReminderRefValue
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.clsDate

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    ''' <summary>
    ''' Shipping address data handed to UpdateShippingAddress together with the customer's joined
    ''' ship-to text.
    ''' </summary>
    Dim m_dsShippingAddress As DataSet

    ''' <summary>
    ''' Single-table DataSet whose schema is used to make key rows, both for the quotation lookup
    ''' and for loading a transaction in view mode; InitConvertFromData replaces it with a fresh one
    ''' each time it converts.
    ''' </summary>
    Dim m_dsGeneral As DataSet

    ''' <summary>The open order's number (m_strTxnNo) as the new document's reset and the screen's opening set it.</summary>
    Private Property strTxnNo As String
        Get
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property

    ''' <summary>
    ''' Status of the open document; InitNewTransactionValue sets it to ResultStatus.Active and the
    ''' conversion writes it into the copied master's RevTxnNo column.
    ''' </summary>
    Dim strStatus As String

    ''' <summary>
    ''' Source of a pending conversion (number, revision, from/to types) plus the AlreadyConvert
    ''' flag that makes InitConvertFromData a no-op and makes InitDefaultValue replace the object.
    ''' </summary>
    Dim objConvertToInfo As SalesModuleConvertToInfo

    ''' <summary>
    ''' Running counter for the constItemCount column; GiveNumberToEachMasterRow advances it by
    ''' reference and nothing in this file resets it, so numbering continues across calls.
    ''' </summary>
    Dim OrderDetail_RcdNo As Integer

#End Region

#Region "Forms' Matter"
    ''' <summary>
    ''' Reads the quotation number and revision from the row, records them in objConvertToInfo, then
    ''' loads master and detail so the screen shows a new order prefilled from the quotation.
    ''' </summary>
    Protected Sub GetConvertSalesQuotaToSalesOrder(ByVal SelectedRow As DataRow)


        Dim strQuoteNo, strSONo As String

        Dim dsSalesOrderDetail, dsSOMaster As DataSet
        Dim clsSO As clsSalesQuotation

        Dim Criteria As clsSalesQuotation.GetTxnCriteria

        Dim iQuoteNo As Integer


        ' Read the Quare Info into local Area

        strQuoteNo = SelectedRow(ResultSetting.DBCol.QuoteNo).ToString
        ' CInt raises an exception if the revision cell is DBNull or not numeric.
        iQuoteNo = CInt(SelectedRow(ResultSetting.DBCol.RevTxnNo))


        ' An empty order number goes into the criteria, so the lookup is keyed on the quotation
        ' only.
        strSONo = String.Empty

        ' objConvertToInfo is filled before the checks below, so it records the source even when
        ' the method exits early.
        objConvertToInfo.AlreadyConvert = False

        objConvertToInfo.FromTxnNo = strQuoteNo
        objConvertToInfo.FromRevNo = iQuoteNo
        objConvertToInfo.FromType = clsConstant.SalesQuotation
        objConvertToInfo.ToType = clsConstant.SalesOrder

        ' The following is mean transfer sales quote to sales order
        If iQuoteNo <> -1 Then
            ' A revision of -1 skips everything, and a blank quotation number also exits here,
            ' before any data is loaded.
            If strQuoteNo.Trim.Equals(String.Empty) Then Exit Sub

            ' Assign a Criteria to Retrieve Transaction Line
            Criteria = New clsSalesQuotation.GetTxnCriteria
            Criteria.strQuoteNo = strQuoteNo
            Criteria.intRevTxnNo = iQuoteNo
            Criteria.strType = constSO
            Criteria.strSoNO = strSONo
            Criteria.bFlagSum = True

            clsSO = New clsSalesQuotation(objDBSetting)

            '--- Firstly retrieve Transaction Master
            dsSOMaster = clsSO.GetTransactionMaster(Criteria)

            ' When no master row comes back, the screen keeps its current header values and
            ' InitNewTransactionValue is not called.
            If Not dsSOMaster Is Nothing AndAlso dsSOMaster.Tables.Count > 0 AndAlso dsSOMaster.Tables(0).Rows.Count > 0 Then

                ' Blanking the number before populating keeps the quotation's number from showing
                ' as this order's number.
                dsSOMaster.Tables(0).Rows(0)(clsSalesQuotation.GetTxnColumn.TxnNo) = String.Empty

                ' Copy from Revision Control, remember update the txn no to empty string

                dsSOMaster.Tables(0).Rows(0)(clsSalesQuotation.GetTxnColumn.RevTxnNo) = strStatus

                '--- Populate tranaction data to screen
                PopulateTxnMasterData(dsSOMaster)

                ' Runs after PopulateTxnMasterData so its new-document values (empty number,
                ' revision -1, active status, today's date) are the last ones written to the
                ' screen.
                InitNewTransactionValue()

            End If

            '--- Retrieve Transaction Detail

            dsSalesOrderDetail = clsSO.GetTransactionDetail(Criteria)

            ' The detail load runs even when the master lookup found nothing.
            If Not dsSalesOrderDetail Is Nothing AndAlso dsSalesOrderDetail.Tables.Count > 0 AndAlso dsSalesOrderDetail.Tables(0).Rows.Count > 0 Then

                ' Remove Unwanted Column
                If dsSalesOrderDetail.Tables(0).Columns.Contains(clsTurnoverList.Col.No) Then

                    ' The No column is removed from the loaded detail before it is passed to
                    ' PopulateTxnDetailData.
                    dsSalesOrderDetail.Tables(0).Columns.Remove(clsTurnoverList.Col.No)

                End If

                ' The stQoSO column is added as Double when missing because the summary below
                ' lists it among the quantity columns.
                If Not dsSalesOrderDetail.Tables(0).Columns.Contains(clsPurchase.DBCol.stQoSO) Then
                    dsSalesOrderDetail.Tables(0).Columns.Add(clsPurchase.DBCol.stQoSO, GetType(Double))
                End If

                PopulateTxnDetailData(dsSalesOrderDetail)

                ' Numbers the form's m_dsSalesOrderDetail rows, not the loaded set; e.g. with the
                ' counter at 5 and three live rows, the rows get 5, 6, 7 and the counter ends at
                ' 8.
                GiveNumberToEachMasterRow(m_dsSalesOrderDetail, OrderDetail_RcdNo)

            End If

            ' Releases the reference; the object is not used again below.
            clsSO = Nothing

            ' Update the Total Quantity SO
            If SummarizeQtyValue(m_dsSalesOrderDetail.Tables(0), _
                            New String() {clsPurchase.DBCol.Qty, _
                                            clsPurchase.DBCol.BalanceQty, _
                                            clsPurchase.DBCol.stDOQty, _
                                            clsPurchase.DBCol.stQoSO}, _
                            New String() {clsTurnoverList.Col.MasterNo, clsPurchase.Col.ItemCode}, _
                            Nothing) <> Summarize_Status.Summarize_Ok Then
                ' On failure the method exits here, so the grid is not refreshed. The summary runs
                ' even when no detail came back, so m_dsSalesOrderDetail must already hold a
                ' table.
                XtraMessageBox.Show("Unable to summarize the order quantities.")
                Exit Sub
            End If

            ' Redraws the grid so the populated lines and summarized quantities appear.
            gv.RefreshData()

        End If

    End Sub

    ''' <summary>
    ''' Writes a sequential number into constItemCount for every non-deleted row, starting at
    ''' currentrow; because currentrow is ByRef the caller's counter ends one past the last number
    ''' given.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, _
                                            ByRef currentrow As Integer)
        If ds Is Nothing Then Exit Sub
        If ds.Tables.Count <= 0 Then Exit Sub
        ' A null set, no tables or no rows leaves the counter unchanged.
        If ds.Tables(0).Rows.Count <= 0 Then Exit Sub



        For Each drTemp As DataRow In ds.Tables(0).Rows

            ' Deleted rows are skipped because reading or writing their columns raises an
            ' exception, and skipping them also keeps the numbers free of gaps.
            If drTemp.RowState <> DataRowState.Deleted Then
                drTemp(constItemCount) = currentrow
                currentrow = currentrow + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Does nothing once AlreadyConvert is set or when FromType is not a sales quotation; otherwise
    ''' it rebuilds m_dsGeneral and starts the conversion.
    ''' </summary>
    Public Sub InitConvertFromData()

        If objConvertToInfo.AlreadyConvert Then Exit Sub

        Select Case objConvertToInfo.FromType

            Case clsConstant.SalesQuotation

                objConvertToInfo.ToType = clsConstant.SalesOrder

                m_dsGeneral = New DataSet
                ' Creates one table with SONO, QuoteNo and RevNo columns, replacing whatever
                ' m_dsGeneral held.
                m_dsGeneral.Tables.Add().Columns.AddRange({New DataColumn(DBSalesOrder.SONO), New DataColumn(DBSalesOrder.QuoteNo), New DataColumn(DBSalesOrder.RevNo)})
                ' The row is only created from the schema, never added to the table; it serves as
                ' the key carrier passed below.
                Dim drTemp As DataRow = m_dsGeneral.Tables(0).NewRow

                drTemp(DBSalesOrder.SONO) = objConvertToInfo.StrSONO

                drTemp(DBSalesOrder.QuoteNo) = objConvertToInfo.FromTxnNo

                ' FromRevNo goes into RevNo; -1 here makes the conversion skip loading.
                drTemp(DBSalesOrder.RevNo) = objConvertToInfo.FromRevNo

                GetConvertSalesQuotaToSalesOrder(drTemp)

        End Select
    End Sub


    ''' <summary>
    ''' Looks up one customer and copies its fields, contact details, joined bill-to and ship-to
    ''' addresses, currency, term and sales agent onto the form, or clears those controls when
    ''' nothing is found.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)

        Dim ds As DataSet

        ' A blank code returns at once without clearing anything and without touching
        ' ChkShipSameBill.
        If CustomerCode.Trim.Equals(String.Empty) Then Exit Sub

        ' Call Function to obtain the Currency information for the Selected Customer

        ds = New DataSet

        ' The DataSet created on the line above is discarded; the lookup's result replaces it.
        ds = LookupCustomer(objDBSetting, CStr(gs_DBPrefix), CustomerCode)

        ' Assume only 1 row should be retrieval if wrong occur for multiple row
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim objTextEdit As New TextEdit

            For Each objTextEdit In txtCustom
                ' Each control's Tag is appended to DBCustomer.TableName to form the column name
                ' it shows, so every control in txtCustom needs a Tag matching a result column.
                objTextEdit.EditValue = ds.Tables(0).Rows(0)(DBCustomer.TableName & objTextEdit.Tag.ToString)
            Next

            If Not Convert.IsDBNull(ds.Tables(0).Rows(0)(DBCustomer.TelNo)) Then
                If ds.Tables(0).Rows(0)(DBCustomer.TelNo).ToString.Trim <> String.Empty Then
                    ' Phone and fax are only overwritten when the customer has a non-blank value,
                    ' so otherwise the previous entry stays.
                    txtCustTelNo.EditValue = ds.Tables(0).Rows(0)(DBCustomer.TelNo).ToString.Trim
                End If
            End If

            If Not Convert.IsDBNull(ds.Tables(0).Rows(0)(DBCustomer.Fax).ToString) Then
                If ds.Tables(0).Rows(0)(DBCustomer.Fax).ToString.Trim <> String.Empty Then
                    txtFaxNo.EditValue = ds.Tables(0).Rows(0)(DBCustomer.Fax).ToString.Trim
                End If
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.AttentionTo).ToString <> String.Empty Then cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(DBCustomer.AttentionTo).ToString
            ' Non-empty parts are joined with CRLF, and a break is added only once something
            ' non-blank is already there; e.g. Address1 "12 Main St", empty Address2 to State,
            ' PostalCode "10001" gives "12 Main St" & vbCrLf & "10001".
            Dim strCustBillAddress As String = ""
            If ds.Tables(0).Rows(0)(DBCustomer.Address1).ToString <> String.Empty Then
                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.Address1).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.Address2).ToString <> String.Empty Then
                If strCustBillAddress.Trim <> String.Empty Then
                    strCustBillAddress += vbCrLf
                End If
                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.Address2).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.Address3).ToString <> String.Empty Then
                If strCustBillAddress.Trim <> String.Empty Then
                    strCustBillAddress += vbCrLf
                End If
                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.Address3).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.Address4).ToString <> String.Empty Then
                If strCustBillAddress.Trim <> String.Empty Then
                    strCustBillAddress += vbCrLf
                End If
                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.Address4).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.Address5).ToString <> String.Empty Then
                If strCustBillAddress.Trim <> String.Empty Then
                    strCustBillAddress += vbCrLf
                End If
                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.Address5).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.City).ToString <> String.Empty Then
                If strCustBillAddress.Trim <> String.Empty Then
                    strCustBillAddress += vbCrLf
                End If
                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.City).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.State).ToString <> String.Empty Then
                If strCustBillAddress.Trim <> String.Empty Then
                    strCustBillAddress += vbCrLf
                End If
                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.State).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.PostalCode).ToString <> String.Empty Then
                If strCustBillAddress.Trim <> String.Empty Then
                    strCustBillAddress += vbCrLf
                End If

                strCustBillAddress += ds.Tables(0).Rows(0)(DBCustomer.PostalCode).ToString
            End If


            ' assign data to controls: Currency
            If ds.Tables(0).Rows(0)(DBCustomer.Currency).ToString <> String.Empty Then
                ' Currency, attention-to and term are only set when non-empty, so blank customer
                ' values keep whatever was shown; the sales agent below is always assigned.
                glkCurrency.EditValue = ds.Tables(0).Rows(0)(DBCustomer.Currency).ToString
            End If

            ' assign data to controls: attension to

            If ds.Tables(0).Rows(0)(DBCustomer.AttentionTo).ToString <> String.Empty Then
                cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(DBCustomer.AttentionTo).ToString
            End If

            ' assign data to controls: Terms

            If ds.Tables(0).Rows(0)(DBCustomer.Term).ToString <> String.Empty Then
                glkPaymentTerm.EditValue = ds.Tables(0).Rows(0)(DBCustomer.Term).ToString
            End If

            glkSalesInCharge.EditValue = GetString(ds.Tables(0).Rows(0)(DBCustomer.SalesAgent))
            ' The ship-to text is built the same way as bill-to but also appends country and the
            ' ship attention-to name.
            Dim strCustShipAddress As String = ""
            If ds.Tables(0).Rows(0)(DBCustomer.SAddress1).ToString <> String.Empty Then
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SAddress1).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SAddress2).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SAddress2).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SAddress3).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SAddress3).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SAddress4).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SAddress4).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SAddress5).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SAddress5).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SCity).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SCity).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SState).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SState).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SPostalCode).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If

                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SPostalCode).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SCountry).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SCountry).ToString
            End If

            If ds.Tables(0).Rows(0)(DBCustomer.SAttentionTo).ToString <> String.Empty Then
                If strCustShipAddress.Trim <> String.Empty Then
                    strCustShipAddress += vbCrLf
                End If
                strCustShipAddress += ds.Tables(0).Rows(0)(DBCustomer.SAttentionTo).ToString
            End If

            MemoBilLTo.EditValue = strCustBillAddress
            ' Only the bill-to text goes straight into a control; the ship-to text goes through
            ' UpdateShippingAddress with m_dsShippingAddress.
            UpdateShippingAddress(m_dsShippingAddress, strCustShipAddress)
        Else

            ' Clear all
            MemoBilLTo.EditValue = Nothing
            ' The txtCustom controls filled above are not cleared on this path.
            txtCustTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
            glkCurrency.EditValue = Nothing
            glkPaymentTerm.EditValue = Nothing
            glkSalesInCharge.EditValue = Nothing

        End If

        ' Display Recipent Address

        ChkShipSameBill.Checked = False

    End Sub

    ''' <summary>
    ''' Resets the header to a new unsaved document: no number, revision -1 (the "none" value
    ''' checked by the conversion and view-mode loads), active status and today's date.
    ''' </summary>
    Protected Sub InitNewTransactionValue()

        strTxnNo = String.Empty

        ' -1 is the value both GetConvertSalesQuotaToSalesOrder and InitScreenMode treat as no
        ' revision.
        intRevTxnNo = -1

        strStatus = ResultStatus.Active

        txtRevision.Text = strStatus

        txtTxnNo.Text = String.Empty

        txtStatus.Text = String.Empty

        ' Today has no time part, so the date control gets midnight of the current day.
        dtTxnDate.EditValue = Today

    End Sub

    ''' <summary>
    ''' Sets search, price and tax defaults, resets the header, and makes sure objConvertToInfo
    ''' exists for a later InitConvertFromData.
    ''' </summary>
    Protected Sub InitDefaultValue()

        If cmbSearchBy.Properties.Items.Count > 0 Then

            ' Only set when the combo has items, since index 0 would be out of range on an empty
            ' list.
            cmbSearchBy.SelectedIndex = 0

        End If

        ' Initialize Price Scheme
        glkPriceScheme.EditValue = 6

        ' Initialize Tax Scheme

        ' Retrieving TaxRate From Database Rather than Key-in Value
        glkTaxScheme.EditValue = g_TaxSchemeID

        ' Also replaces strStatus, so any status set earlier is overwritten.
        InitNewTransactionValue()

        If objConvertToInfo Is Nothing Then
            objConvertToInfo = New SalesModuleConvertToInfo
        Else
            ' An existing object that has not been converted yet is kept, so source details set on
            ' it before this call survive.
            If objConvertToInfo.AlreadyConvert Then
                objConvertToInfo = Nothing
                objConvertToInfo = New SalesModuleConvertToInfo
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only in View mode with non-null screen info, a non-blank number and a revision other
    ''' than -1; it loads that transaction and then switches controls to view.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, _
                                 ByVal InitScreenInfo As InitScreenInfo)


        Dim drTemp As DataRow
        If ScreenMode = ScreenMode.View Then

            If Not InitScreenInfo Is Nothing Then

                ' Assign Transaction Number and Revision Number

                strTxnNo = InitScreenInfo.TxnNo

                intRevTxnNo = InitScreenInfo.RevTxnNo

                If strTxnNo.Trim <> String.Empty AndAlso intRevTxnNo <> -1 Then

                    ' The key row takes its schema from m_dsGeneral's first table, so that table
                    ' must exist and have TxnNo and RevTxnNo columns.
                    drTemp = m_dsGeneral.Tables(0).NewRow


                    drTemp.Item(PrimaryKey.TxnNo) = strTxnNo

                    drTemp.Item(PrimaryKey.RevTxnNo) = intRevTxnNo

                    GetTxnMasterRow(drTemp, False)

                    drTemp = Nothing

                    ' textbox is cleared when disable control is on

                    EnableControl("View")


                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Empties the search inputs, unbinds the result grid and starts a fresh result holder, so
    ''' earlier search results are gone.
    ''' </summary>
    Protected Sub ClearSearchPanel()

        txtSearchQuoteNo.Text = String.Empty
        glkSONo.EditValue = Nothing

        ' The lookups are set to Nothing and then to an empty string, so each ends holding an
        ' empty string rather than no value.
        glkSONo.EditValue = String.Empty
        glkSearchCustomer.EditValue = Nothing
        glkSearchCustomer.EditValue = String.Empty

        gcTxnList.DataSource = Nothing
        m_clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales
    End Sub

#End Region

End Class
