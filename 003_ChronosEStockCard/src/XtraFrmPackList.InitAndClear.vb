' Resets and fills the packing list form. ClearScreen is the main reset: it sets hyperlink
' captions, builds grid styles, then runs the clear helpers, which rebuild the master and detail
' datasets and empty the search panel. InitData binds every lookup editor before EnableControl
' runs with an empty mode. InitDefaultValue and InitScreenMode set the transaction identity that
' the rest of the form uses: a new one, or an existing one loaded through GetTxnMasterRow.
' GetSelectedCustomerInfo copies a looked-up customer into the header controls and writes the
' delivery address into m_dsSalesPackingMaster, so that dataset must already exist.
Imports Chronos.Shared
Imports System.Linq
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports Chronos.EStockCard.My.Resources
Imports Chronos.EStockCard.My.Resources.ResourceCustomerHelper
Imports Chronos.EStockCard.My.Resources.ResourceSalesPackListHelper
Imports Chronos.EStockCard.My.Resources.ResourceSalesOrderHelper
Imports Chronos.EStockCard.My.Resources.ResourceCommon
Imports Chronos.EStockCard.My.Resources.ResourceItemHelper
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraWizard
Imports Chronos.EStockCard.My.Resources.ResourceDataConnection
Imports eStockCardCustomReport


Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Screen Basic Interface"
    ''' <summary>
    ''' A blank or whitespace-only code returns at once, and then even ChkShipSameBill is left as it
    ''' is. If the lookup returns Nothing or no tables, only ChkShipSameBill changes. If it returns
    ''' an empty table, the bill-to, phone, fax, contact, currency, term and sales person are
    ''' cleared instead. Only the first row is used when there are several.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        If CustomerCode.Trim.Equals(String.Empty) = True Then Exit Sub

        Dim ds As DataSet = New DataSet
        ' The empty DataSet created above is replaced by the lookup result.
        ds = Common.LookupCustomer(moDBsetting, esme.UserCurrentSession.LoginLanguage, CustomerCode)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Each editor in txtCustom reads the column named by the cDelivery_ prefix
                    ' plus its Tag, so every Tag must hold a suffix that exists as a column in the
                    ' result.
                    For Each item As TextEdit In txtCustom
                        item.EditValue = ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_ + item.Tag.ToString)
                    Next

                    ' The phone is copied only when it is neither DBNull nor blank after trimming;
                    ' otherwise txtCustTelNo keeps its previous value.
                    If Not Convert.IsDBNull(ds.Tables(0).Rows(0)(My.Resources.Item0.cTel)) Then
                        If ds.Tables(0).Rows(0)(My.Resources.Item0.cTel).ToString.Trim = String.Empty = False Then
                            txtCustTelNo.EditValue = ds.Tables(0).Rows(0)(My.Resources.Item0.cTel).ToString.Trim
                        End If
                    End If

                    ' The fax is copied only when its trimmed text is non-blank; otherwise
                    ' txtFaxNo keeps its previous value.
                    If Not Convert.IsDBNull(ds.Tables(0).Rows(0)(My.Resources.Item0.cFax).ToString) Then
                        If ds.Tables(0).Rows(0)(My.Resources.Item0.cFax).ToString.Trim = String.Empty = False Then
                            txtFaxNo.EditValue = ds.Tables(0).Rows(0)(My.Resources.Item0.cFax).ToString.Trim
                        End If
                    End If

                    ' ToString turns a DBNull contact into an empty string, so this assignment
                    ' always happens.
                    cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(My.Resources.Item0.cContact).ToString

                    ' The bill-to text joins each non-empty part in a fixed order, adding CRLF
                    ' only after something is already collected. For example, Address1 "12 Main
                    ' St", an empty Address2 and City "Springfield" give "12 Main St", CRLF,
                    ' "Springfield", with no blank line for the missing part.
                    Dim strBilling As String = String.Empty

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address1).ToString <> String.Empty Then
                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address1).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address2).ToString <> String.Empty Then
                        If strBilling.Trim <> String.Empty Then
                            strBilling += vbCrLf
                        End If

                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address2).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address3).ToString <> String.Empty Then
                        If strBilling.Trim <> String.Empty Then
                            strBilling += vbCrLf
                        End If

                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address3).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address4).ToString <> String.Empty Then
                        If strBilling.Trim <> String.Empty Then
                            strBilling += vbCrLf
                        End If

                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Address4).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_PostCode).ToString <> String.Empty Then
                        If strBilling.Trim <> String.Empty Then
                            strBilling += vbCrLf
                        End If

                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_PostCode).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_City).ToString <> String.Empty Then
                        If strBilling.Trim <> String.Empty Then
                            strBilling += vbCrLf
                        End If

                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_City).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_State).ToString <> String.Empty Then
                        If strBilling.Trim <> String.Empty Then
                            strBilling += vbCrLf
                        End If

                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_State).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Country).ToString <> String.Empty Then
                        If strBilling.Trim <> String.Empty Then
                            strBilling += vbCrLf
                        End If

                        strBilling += ds.Tables(0).Rows(0)(My.Resources.Item0.cBilling_Country).ToString
                    End If


                    ' Currency, contact and payment term are overwritten only when the customer
                    ' has a value, so an earlier selection survives an empty field.
                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cCurrCode).ToString <> String.Empty Then
                        glkCurrency.EditValue = ds.Tables(0).Rows(0)(My.Resources.Item0.cCurrCode).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cContact).ToString <> String.Empty Then
                        cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(My.Resources.Item0.cContact).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cTerm).ToString <> String.Empty Then
                        glkPaymentTerm.EditValue = ds.Tables(0).Rows(0)(My.Resources.Item0.cTerm).ToString
                    End If

                    ' The sales person is assigned whether or not the customer has one.
                    glkSalesInCharge.EditValue = Common.GetString(ds.Tables(0).Rows(0)(My.Resources.Item0.cSalesID))


                    ' The delivery text is built the same way but also adds the delivery contact
                    ' and phone. It goes into the master dataset through
                    ' SalesComm.UpdateShippingAddress, not into a control.
                    Dim strDelivery As String = String.Empty

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address1).ToString <> String.Empty Then
                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address1).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address2).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address2).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address3).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address3).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address4).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Address4).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_PostCode).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_PostCode).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_City).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_City).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_State).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_State).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Country).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Country).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Contact).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Contact).ToString
                    End If

                    If ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Tel).ToString <> String.Empty Then
                        If strDelivery.Trim <> String.Empty Then
                            strDelivery += vbCrLf
                        End If

                        strDelivery += ds.Tables(0).Rows(0)(My.Resources.Item0.cDelivery_Tel).ToString
                    End If

                    Me.MemoBillto.EditValue = strBilling

                    SalesComm.UpdateShippingAddress(m_dsSalesPackingMaster, strDelivery)
                Else
                    ' This path clears the header controls only; the txtCustom delivery editors
                    ' and the stored shipping address keep their earlier values.
                    Me.MemoBillto.EditValue = Nothing
                    Me.txtCustTelNo.EditValue = Nothing
                    Me.txtFaxNo.EditValue = Nothing
                    Me.cboAttentionTo.EditValue = Nothing
                    Me.glkCurrency.EditValue = Nothing
                    Me.glkPaymentTerm.EditValue = Nothing
                    Me.glkSalesInCharge.EditValue = Nothing
                End If
            End If
        End If

        ' Every path except the blank-code exit unchecks this box, so a new customer's ship-to is
        ' not treated as equal to its bill-to.
        ChkShipSameBill.Checked = False
    End Sub

    ''' <summary>
    ''' Marks the form as holding a new transaction. A revision number of -1 is the value
    ''' InitScreenMode treats as "no revision", and the date is set to today with no time part.
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        '---set transaction no & refno to initial value
        m_strTxnNo = constNewTransaction
        m_decRevTxnNo = -1
        m_strRevRefNo = constInitRevision
        txtRevision.Text = m_strRevRefNo

        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty

        dtTxnDate.EditValue = Today
    End Sub

    ''' <summary>
    ''' The search combo moves to its first entry only when it has entries, so an empty list causes
    ''' no error.
    ''' </summary>
    Protected Sub InitDefaultValue()
        '---set search combobox's default value
        If cmbSearchBy.Properties.Items.Count > 0 Then
            cmbSearchBy.SelectedIndex = 0
        End If

        InitNewTransactionValue()

        ' An existing convert-to object is replaced only once AlreadyConvert is True. A conversion
        ' not yet done is kept across this reset.
        If m_objConvertToInfo Is Nothing Then
            m_objConvertToInfo = New SalesModuleConvertToInfo
        Else
            If m_objConvertToInfo.AlreadyConvert = True Then
                m_objConvertToInfo = Nothing
                m_objConvertToInfo = New SalesModuleConvertToInfo
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only View mode with a non-null InitScreenInfo does anything; all other calls leave the form
    ''' unchanged. Loading also needs a transaction number other than cSearchNew and a revision
    ''' other than -1.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = ScreenMode.View Then
            If Not InitScreenInfo Is Nothing Then

                m_strTxnNo = InitScreenInfo.TxnNo
                m_decRevTxnNo = InitScreenInfo.RevTxnNo


                If m_strTxnNo.Trim() <> cSearchNew AndAlso m_decRevTxnNo <> -1 Then
                    ' The row takes its schema from m_dsTxnMaster but is never added to the table;
                    ' it only carries the keys to GetTxnMasterRow.
                    Dim drTxn As DataRow = m_dsTxnMaster.Tables(0).NewRow
                    drTxn.Item(cTxnNo) = Me.m_strTxnNo
                    drTxn.Item(cRevTxnNo) = m_decRevTxnNo


                    'search link to SO related
                    drTxn.Item(cSOTxnNo) = SalesComm.GetSOForParticularTxn(moDBsetting, Me.cm2, m_decRevTxnNo.ToString)

                    GetTxnMasterRow(drTxn)
                    drTxn = Nothing

                    ' Edit mode is enabled only after the transaction has loaded, so the controls
                    ' reflect the loaded document.
                    Me.EnableControl(MODE_DOC_EDIT)
                End If
            End If

        End If
    End Sub

    Protected Sub ClearSearchPanel()
        Me.txtSearchSoNo.Text = String.Empty
        ' Both lookups end with String.Empty as their value after the Nothing assignment.
        Me.glkPackListNo.EditValue = Nothing
        Me.glkPackListNo.EditValue = String.Empty
        Me.glkSearchCustomer.EditValue = Nothing
        Me.glkSearchCustomer.EditValue = String.Empty
        Me.gcTxnList.DataSource = Nothing

        ' A new empty result object replaces the previous advanced-search result, so old results
        ' are not reused after a clear.
        m_objResultSearchSales = New clsResultAdvancedSearchSales
    End Sub

    ''' <summary>
    ''' Has no body, so the call from ClearScreen adds no keystroke restriction.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
    End Sub

    ''' <summary>
    ''' Lookups are bound before EnableControl, so the controls it sets already have their data
    ''' sources.
    ''' </summary>
    Protected Sub InitData()
        Me.BindLookupToGrid()
        Me.EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' Grid styles are created before the clear helpers run. ClearGridDetail then calls
    ''' AddFormatToGridColumn on the rebuilt datasets.
    ''' </summary>
    Protected Sub ClearScreen()

        Me.HyperLinkEditAttachment.EditValue = locMsg035
        Me.HyperLinkAddMoreInfo.EditValue = locMsg044
        Me.lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

        Me.CreateItemUOMTableStyle()
        Me.CreateLHSGridTableStyle()

        Me.ClearCustomerInfo()
        Me.ClearReserveColValue()
        Me.ClearGridDetail()
        Me.ClearTxn()
        Me.ClearSearchPanel()
        Me.AddRestrictKeyStroke()

    End Sub

    Protected Sub ClearGridDetail()
        ' Detaching the grid first keeps it from showing the old detail rows while the datasets
        ' are rebuilt.
        gc.DataSource = Nothing

        m_dsSalesPackingMaster = Nothing
        ' m_dsSalesPackingMaster is Nothing at this call yet is used straight after, so the scheme
        ' fill must supply the dataset. The detail dataset below is created explicitly before its
        ' fill.
        clsNewSalesPack.FillSalesPackListMasterScheme(m_dsSalesPackingMaster)

        ' The master table gets one row with every column DBNull, an empty ship number and
        ' ShipComplete False. GetSelectedCustomerInfo later writes the shipping address into this
        ' row's dataset.
        Dim drMaster As DataRow = m_dsSalesPackingMaster.Tables(0).NewRow
        Common.AddDBNullValueIntoDataRow(drMaster)

        drMaster(cShipNo) = String.Empty
        drMaster(cShipComplete) = False

        m_dsSalesPackingMaster.Tables(0).Rows.Add(drMaster)

        m_dsSalesPackingDetail = Nothing
        m_dsSalesPackingDetail = New DataSet
        clsNewSalesPack.FillSalesPackListDetailScheme(m_dsSalesPackingDetail)

        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' Removes the stored attachment for each row that has a file name. Deleted rows are skipped
    ''' because reading their values throws, and a Nothing table does nothing.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each dr As DataRow In attachment.Rows
                If dr.RowState <> DataRowState.Deleted Then
                    If Convert.IsDBNull(dr(cAttFileName)) = False Then
                        esme.RemoveAttachment(dr(cAttAutoID))
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The item lookup ends with String.Empty as its value after the Nothing assignment.
    ''' </summary>
    Protected Sub ResetGridLookup()
        Me.glkItem.EditValue = Nothing
        Me.glkItem.EditValue = String.Empty
    End Sub
#End Region

#Region "Bind Data To Lookup"
    ''' <summary>
    ''' The customer lookup is filled twice: once for the entry editor with gcCustCode and True,
    ''' once for the search editor with glkSearchCustCode and False. The item lookup is limited to
    ''' ItemType.Inventory.
    ''' </summary>
    Protected Sub BindLookupToGrid()
        PopulateItemLookup(esme.moDBsetting, 1, esme.UserCurrentSession.LoginLanguage, glkItem, ItemType.Inventory)
        PopulateCurrencyLookup(moDBsetting, glkCurrency)
        PopulateSalesInChargeLookup(moDBsetting, esme.UserCurrentSession.LoginLanguage, glkSalesInCharge, txtUserName)
        PopulatePaymentTermLookup(esme.moDBsetting, glkPaymentTerm)
        PopulateCustomerLookup(esme.moDBsetting, esme.UserCurrentSession.LoginLanguage, Me.glkCustomer, Me.gcCustCode, True)
        PopulateSalesPackListLookup(moDBsetting, esme.UserCurrentSession.LoginLanguage, glkPackListNo)
        PopulateCustomerLookup(moDBsetting, esme.UserCurrentSession.LoginLanguage, glkSearchCustomer, glkSearchCustCode, False)
        PopulatePriorityLookup(moDBsetting, esme.UserCurrentSession.LoginLanguage, glkPriority)
        PopulateOperationUserLookup(moDBsetting, esme.UserCurrentSession.LoginLanguage, glkPackBy)
    End Sub

    ''' <summary>
    ''' Only the remark is cleared here; customer, grid and search fields have their own clear
    ''' helpers in ClearScreen.
    ''' </summary>
    Protected Sub ClearTxn()
        Me.MemoRemark.Text = String.Empty
    End Sub

#End Region

End Class
