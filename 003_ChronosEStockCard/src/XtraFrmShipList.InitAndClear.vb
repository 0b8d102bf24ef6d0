' Sets up and resets the ship list form: it starts a new transaction, loads a saved one in view
' mode, fills header fields from a customer lookup, and starts a ship list from a sales order,
' picking or packing source. The methods share form state: m_dsShipDetail for the header, dsNewSed
' as a row template, mstrTxnNo/intRevNo/strActRevNo for the current transaction, and
' m_FromConvertToInfo for a pending conversion. InitDefaultValue prepares that conversion object,
' and InitConvertFromData acts only while its AlreadyConvert flag is false. ClearScreen chains the
' clear helpers, and ClearGridDetail rebuilds the header and detail datasets with one blank header
' row.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrintingLinks
Imports System.Text

Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Header dataset: ClearGridDetail rebuilds it with a single row, and GetSelectedCustomerInfo
    ''' writes the ship-to address into it, so it must exist before a customer is chosen.
    ''' </summary>
    Dim m_dsShipDetail As DataSet
    ''' <summary>
    ''' Its first table serves only as a schema template: NewRow gives detached key rows that are
    ''' passed on and never added, so the table must already have the referenced columns before
    ''' conversion or view loading.
    ''' </summary>
    Dim dsNewSed As DataSet
    ''' <summary>
    ''' -1 means no saved revision; InitScreenMode loads nothing while it is -1.
    ''' </summary>
    Dim intRevNo As Integer
    Dim mstrTxnNo As String
    Dim strActRevNo As String
    Dim objSearchResult As clsResultAdvancedSearchSales


#Region "Convert And ToData"

    ''' <summary>
    ''' Builds a detached row holding the SO number plus the source transaction and revision, under
    ''' column names specific to that source, then hands it to the matching converter; other source
    ''' types and already-converted info do nothing.
    ''' </summary>
    Public Sub InitConvertFromData()

        If Not m_FromConvertToInfo.AlreadyConvert Then

            Select Case m_FromConvertToInfo.FromType

                Case ModuleName.SalesOrder
                    ' Each branch sets the target to ShipList before converting, so the shared
                    ' conversion object records where the data went.
                    m_FromConvertToInfo.ToType = ModuleName.ShipList

                    Dim drSONo As DataRow
                    drSONo = dsNewSed.Tables(0).NewRow
                    drSONo.Item("SONo") = m_FromConvertToInfo.StrSONO
                    drSONo.Item("fk_ActualsSalesOrder_TxnNo") = m_FromConvertToInfo.FromTxnNo
                    drSONo.Item("fk_ActualsSalesOrder_RevNo") = m_FromConvertToInfo.FromRevNo
                    Call GetConvertSalesOrderToShipList(drSONo)


                Case ModuleName.SalesPicking
                    m_FromConvertToInfo.ToType = ModuleName.ShipList

                    Dim drSONo As DataRow
                    drSONo = dsNewSed.Tables(0).NewRow
                    drSONo.Item("SONo") = m_FromConvertToInfo.StrSONO
                    drSONo.Item("fk_ActualsSalesPicking_TxnNo") = m_FromConvertToInfo.FromTxnNo
                    drSONo.Item("fk_ActualsSalesPicking_RevNo") = m_FromConvertToInfo.FromRevNo

                    Call GetConvertSalesPickingToShipList(drSONo)

                Case ModuleName.SalesPacking
                    m_FromConvertToInfo.ToType = ModuleName.ShipList

                    Dim drSONo As DataRow
                    drSONo = dsNewSed.Tables(0).NewRow
                    drSONo.Item("SONo") = m_FromConvertToInfo.StrSONO
                    drSONo.Item("fk_ActualsSalesPacking_TxnNo") = m_FromConvertToInfo.FromTxnNo
                    drSONo.Item("fk_ActualsSalesPacking_RevNo") = m_FromConvertToInfo.FromRevNo

                    Call GetConvertSalesPackingToShipList(drSONo)
            End Select
        End If

    End Sub

#End Region


    ''' <summary>
    ''' Fills header controls from the first row of the customer lookup; a blank code returns at
    ''' once and changes nothing, while a lookup with no rows clears the contact, address, currency,
    ''' payment and sales fields.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        If CustomerCode.Trim.Equals(String.Empty) Then Exit Sub

        Dim dsCust As New DataSet
        dsCust = Common.LookupCustomer(dbset, VERSION, CustomerCode)

        If Not dsCust Is Nothing AndAlso dsCust.Tables.Count > 0 AndAlso dsCust.Tables(0).Rows.Count > 0 Then
            Dim objControl As New DevExpress.XtraEditors.TextEdit
            ' Each custom TextEdit's Tag is the suffix of its source column: a Tag of 3 reads
            ' column ListValue3.
            For Each objControl In txtCustom
                objControl.EditValue = dsCust.Tables(0).Rows(0)("ListValue" & objControl.Tag.ToString())
            Next

            ' Phone is overwritten only with a non-blank trimmed value, so an existing entry
            ' survives a customer without one.
            If Not Convert.IsDBNull(dsCust.Tables(0).Rows(0)("phone_no_1_contact")) Then
                If Not dsCust.Tables(0).Rows(0)("phone_no_1_contact").ToString().Trim = String.Empty Then
                    txtCustTelNo.EditValue = dsCust.Tables(0).Rows(0)("phone_no_1_contact").ToString().Trim
                End If
            End If

            ' Fax follows the same rule: only a non-blank trimmed value replaces what is shown.
            If Not Convert.IsDBNull(dsCust.Tables(0).Rows(0)("fax_no_1_contact").ToString()) Then
                If Not dsCust.Tables(0).Rows(0)("fax_no_1_contact").ToString().Trim = String.Empty Then
                    txtFaxNo.EditValue = dsCust.Tables(0).Rows(0)("fax_no_1_contact").ToString().Trim
                End If
            End If

            cboAttentionTo.EditValue = dsCust.Tables(0).Rows(0)("contact_person").ToString
            ' Street parts are appended in order, and a line break is added only once text exists:
            ' Street empty, Street2 "A", Street3 "B" gives "A", line break, "B".
            Dim strBillToAddress As String = ""
            If dsCust.Tables(0).Rows(0)("BillToStreet").ToString() <> String.Empty Then strBillToAddress += dsCust.Tables(0).Rows(0)("BillToStreet").ToString()
            If dsCust.Tables(0).Rows(0)("BillToStreet2").ToString() <> String.Empty Then
                If strBillToAddress.Trim = String.Empty Then
                    strBillToAddress += dsCust.Tables(0).Rows(0)("BillToStreet2").ToString()
                Else
                    strBillToAddress += vbCrLf & dsCust.Tables(0).Rows(0)("BillToStreet2").ToString()
                End If
            End If
            If dsCust.Tables(0).Rows(0)("BillToStreet3").ToString() <> String.Empty Then
                If strBillToAddress.Trim = String.Empty Then
                    strBillToAddress += dsCust.Tables(0).Rows(0)("BillToStreet3").ToString()
                Else
                    strBillToAddress += vbCrLf & dsCust.Tables(0).Rows(0)("BillToStreet3").ToString()
                End If
            End If
            If dsCust.Tables(0).Rows(0)("BillToStreet4").ToString() <> String.Empty Then
                If strBillToAddress.Trim = String.Empty Then
                    strBillToAddress += dsCust.Tables(0).Rows(0)("BillToStreet4").ToString()
                Else
                    strBillToAddress += vbCrLf & dsCust.Tables(0).Rows(0)("BillToStreet4").ToString()
                End If
            End If

            ' Currency, contact and payment terms keep their current values when the customer
            ' record leaves them empty.
            If dsCust.Tables(0).Rows(0)("Currency").ToString <> String.Empty Then
                glkCurrency.EditValue = dsCust.Tables(0).Rows(0)("Currency").ToString
            End If

            If dsCust.Tables(0).Rows(0)("contact_person").ToString <> String.Empty Then
                cboAttentionTo.EditValue = dsCust.Tables(0).Rows(0)("contact_person").ToString
            End If

            If dsCust.Tables(0).Rows(0)("PaymentTerms").ToString <> String.Empty Then
                glkPaymentTerm.EditValue = dsCust.Tables(0).Rows(0)("PaymentTerms").ToString
            End If

            ' Unlike the fields above, the salesperson is always replaced, even with an empty
            ' value.
            glkSalesInCharge.EditValue = Common.GetString(dsCust.Tables(0).Rows(0)("SalesInCharge"))


            ' Built like the bill-to text but not shown in a control; it is written into
            ' m_dsShipDetail via SalesComm.UpdateShippingAddress.
            Dim strShipToAddress As String = ""

            If dsCust.Tables(0).Rows(0)("ShipToStreet").ToString() <> String.Empty Then strShipToAddress += dsCust.Tables(0).Rows(0)("ShipToStreet").ToString()
            If dsCust.Tables(0).Rows(0)("ShipToStreet2").ToString() <> String.Empty Then
                If strShipToAddress.Trim = String.Empty Then
                    strShipToAddress += dsCust.Tables(0).Rows(0)("ShipToStreet2").ToString()
                Else
                    strShipToAddress += vbCrLf & dsCust.Tables(0).Rows(0)("ShipToStreet2").ToString()
                End If
            End If
            If dsCust.Tables(0).Rows(0)("ShipToStreet3").ToString() <> String.Empty Then
                If strShipToAddress.Trim = String.Empty Then
                    strShipToAddress += dsCust.Tables(0).Rows(0)("ShipToStreet3").ToString()
                Else
                    strShipToAddress += vbCrLf & dsCust.Tables(0).Rows(0)("ShipToStreet3").ToString()
                End If
            End If
            If dsCust.Tables(0).Rows(0)("ShipToStreet4").ToString() <> String.Empty Then
                If strShipToAddress.Trim = String.Empty Then
                    strShipToAddress += dsCust.Tables(0).Rows(0)("ShipToStreet4").ToString()
                Else
                    strShipToAddress += vbCrLf & dsCust.Tables(0).Rows(0)("ShipToStreet4").ToString()
                End If
            End If
            MemoBillto.EditValue = strBillToAddress
            SalesComm.UpdateShippingAddress(Me.m_dsShipDetail, strShipToAddress)
        Else
            ' Custom TextEdits are left unchanged here; only the standard header fields are
            ' cleared.
            MemoBillto.EditValue = Nothing
            txtCustTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
            glkCurrency.EditValue = Nothing
            glkPaymentTerm.EditValue = Nothing
            glkSalesInCharge.EditValue = Nothing
        End If


        ' Runs after both branches, so choosing a customer always leaves ship-same-as-bill
        ' unchecked.
        ChkShipSameBill.Checked = False


    End Sub


    ''' <summary>
    ''' An empty transaction number with revision -1 marks an unsaved transaction; the screen shows
    ''' revision "00" and today's date.
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        mstrTxnNo = ""
        intRevNo = -1
        strActRevNo = "00"
        Me.txtRevision.Text = strActRevNo
        Me.txtTxnNo.Text = String.Empty
        Me.txtStatus.Text = String.Empty
        Me.dtTxnDate.EditValue = Today
    End Sub




    ''' <summary>
    ''' Selects the first search option when one exists, resets the transaction fields, and makes
    ''' sure a conversion object is ready.
    ''' </summary>
    Protected Sub InitDefaultValue()

        If Me.cmbSearchBy.Properties.Items.Count > 0 Then
            Me.cmbSearchBy.SelectedIndex = 0
        End If

        InitNewTransactionValue()

        If m_FromConvertToInfo Is Nothing Then
            m_FromConvertToInfo = New SalesModuleConvertToInfo
        Else
            ' A conversion that already ran is replaced with a fresh object; one not yet run is
            ' kept so InitConvertFromData can still act on it.
            If m_FromConvertToInfo.AlreadyConvert Then
                m_FromConvertToInfo = Nothing
                m_FromConvertToInfo = New SalesModuleConvertToInfo
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads a saved transaction only in View mode with info present, a non-blank number and a
    ''' revision other than -1; the fields mstrTxnNo and intRevNo are updated even when a later
    ''' check stops the load.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = Global.Chronos.EStockCard.ScreenMode.View Then
            If Not InitScreenInfo Is Nothing Then
                mstrTxnNo = InitScreenInfo.TxnNo
                intRevNo = InitScreenInfo.RevTxnNo
                If mstrTxnNo.Trim() <> String.Empty Then
                    If intRevNo <> -1 Then
                        Dim drNewSed As DataRow
                        drNewSed = dsNewSed.Tables(0).NewRow
                        drNewSed.Item("TxnNo") = mstrTxnNo
                        drNewSed.Item("RevTxnNo") = intRevNo
                        ' The SO lookup receives the revision number as text, and the key row
                        ' passes the SO number with transaction and revision to GetTxnMasterRow.
                        drNewSed.Item("SONo") = SalesComm.GetSOForParticularTxn(dbset, VERSION, intRevNo.ToString)
                        GetTxnMasterRow(drNewSed)
                        drNewSed = Nothing
                        EnableControl(ModuleTable.RevisionFooter)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the search inputs, unbinds the result grid and starts a new empty result holder, so
    ''' earlier search results do not carry over.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        txtSearchSoNo.Text = String.Empty
        glkShipListNo.EditValue = Nothing
        Me.glkShipListNo.EditValue = String.Empty
        glkSearchCustomer.EditValue = Nothing
        glkSearchCustomer.EditValue = String.Empty
        Me.gcTxnList.DataSource = Nothing
        Me.objSearchResult = New clsResultAdvancedSearchSales
    End Sub

    Protected Sub AddRestrictKeyStroke()

    End Sub

    Protected Sub InitData()
        BindLookupToGrid()
        EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' Restores the link captions and grid styles, then resets customer info, reserve columns,
    ''' detail grid, transaction and search panel in that order.
    ''' </summary>
    Protected Sub ClearScreen()

        Me.HyperLinkEditAttachment.EditValue = "Click here to view" & _
       "the attachment(s)."

        Me.HyperLinkAddMoreInfo.EditValue = "Click here to add " & _
                "more info."


        Me.lycMain.OptionsCustomizationForm.ShowPropertyGrid = True
        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        Call ClearSearchPanel()
        Call AddRestrictKeyStroke()

    End Sub

    ''' <summary>
    ''' Unbinds the grid first, then rebuilds the datasets; the fill call must leave a dataset in
    ''' m_dsShipDetail, because Tables(0) is read right after.
    ''' </summary>
    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing
        m_dsShipDetail = Nothing
        clsNewSalesShip.FillSalesShipListMasterScheme(m_dsShipDetail)
        Dim drNewSed As DataRow
        drNewSed = Me.m_dsShipDetail.Tables(0).NewRow
        ' All columns start as DBNull; only SONo (empty) and ShipSameBillTo (False) get real
        ' values, so the blank header row has defined defaults.
        Common.AddDBNullValueIntoDataRow(drNewSed)
        drNewSed.Item("SONo") = String.Empty
        drNewSed.Item("ShipSameBillTo") = False
        m_dsShipDetail.Tables(0).Rows.Add(drNewSed)
        ' The detail dataset is replaced with a new one of the detail schema, so no old lines stay
        ' behind.
        m_dsSalesShipDetail = Nothing
        m_dsSalesShipDetail = New DataSet
        clsNewSalesShip.FillSalesShipListDetailScheme(m_dsSalesShipDetail)
        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' Deletes the temp file for each attachment row; a Nothing table does nothing, and
    ''' AttachFileName must hold a value CLng can convert.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each r As DataRow In attachment.Rows
                ' Deleted rows are skipped because reading fields of a deleted DataRow throws;
                ' rows with a null file name are skipped too.
                If r.RowState <> DataRowState.Deleted AndAlso _
                   Not Convert.IsDBNull(r("AttachFileName")) Then
                    DeleteTempFile(CLng(r("AttachFileName")))
                End If
            Next
        End If
    End Sub

    Protected Sub ResetGridLookup()

    End Sub

End Class
