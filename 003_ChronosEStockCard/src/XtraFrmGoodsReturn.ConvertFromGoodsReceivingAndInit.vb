' Turns a chosen goods-receiving transaction into a new, unsaved goods return and fills the return
' screen's supplier, address and reset logic. InitConvertFromData reads the pending request in
' _ConvertFrObj and builds a key row from dsTransaction's first table.
' GetConvertGoodsReceivingTxnToGoodsReturn uses that row to fetch the receiving master and detail
' through clsNewGoodsReceiving and hands them to the populate routines. The master is blanked into
' a new transaction by InitNewTransactionValue, and detail rows are numbered by
' GiveNumberToEachMasterRow through the shared intRowNo counter. InitDefaultValue creates the
' pending request and replaces it once a conversion has finished.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports Chronos.EStockCard.clsItemUOM
Imports DevExpress.XtraGrid
Imports System.Resources
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Declaration"

    ''' <summary>
    ''' Passed to SalesComm.UpdateShippingAddress together with the billing address built in
    ''' GetSelectedSuppllierInfo.
    ''' </summary>
    Private dsSearch As DataSet
    ''' <summary>
    ''' Its first table only supplies the column layout for key rows made with NewRow. Those rows
    ''' are never added to the table.
    ''' </summary>
    Private dsTransaction As DataSet = NewTxnKeyList()
    ''' <summary>
    ''' Copied into the converted master's RevNo column before InitNewTransactionValue runs. A
    ''' conversion therefore stores whatever revision the last reset left here.
    ''' </summary>
    Private strRevTxnNo As String

    ''' <summary>
    ''' Passed ByRef to GiveNumberToEachMasterRow, so each conversion continues numbering from where
    ''' the previous call stopped.
    ''' </summary>
    Private intRowNo As Integer
#End Region

    ''' <summary>
    ''' Records the source receiving (GRN number, revision, PO) in _ConvertFrObj first, even on the
    ''' exit paths. CInt on the revision column fails if that column is DBNull.
    ''' </summary>
    Protected Sub GetConvertGoodsReceivingTxnToGoodsReturn(ByVal SelectedRow As DataRow)
        Dim GrnTxnNo As String = SelectedRow(clsGoodsReturn.LookupColName.GRNNo.ToString).ToString
        Dim GrnRevTxnNo As Integer = CInt(SelectedRow(clsGoodsReturn.LookupColName.GRNRevNo.ToString))
        Dim PONo As String = SelectedRow(clsGoodsReturn.LookupColName.PONo.ToString).ToString
        _ConvertFrObj.AlreadyConvert = False
        _ConvertFrObj.StrPONO = PONo
        _ConvertFrObj.FromTxnNo = GrnTxnNo
        _ConvertFrObj.FromRevNo = GrnRevTxnNo
        _ConvertFrObj.FromType = "GoodsReceivingMaster_Supplier"
        _ConvertFrObj.ToType = "GoodsReturnMaster_Supplier"
        ' A revision of -1 leaves the screen untouched apart from the _ConvertFrObj values set
        ' above.
        If GrnRevTxnNo <> -1 Then ' Convert from Other Screen
            ' A receiving not linked to a PO is not converted. The request values have already
            ' been stored at this point.
            If PONo.Trim.Equals("") Then ' cant add grn without linking to po in goods return
                Exit Sub
            End If
            Dim criteria As New clsNewGoodsReceiving.GetTxnCriteria
            Dim oGrnResult As DataSet
            criteria.strPONo = PONo
            criteria.strGRNNo = GrnTxnNo
            criteria.intRevTxnNo = GrnRevTxnNo
            criteria.strType = "GoodsReceivingMaster_Supplier"
            Dim oGoodsReceiving As New clsNewGoodsReceiving(gblDbSetting)
            oGrnResult = oGoodsReceiving.GetTransactionMasterConvertToGoodsReturn(criteria)
            If Not oGrnResult Is Nothing Then
                If Not oGrnResult.Tables.Count = 0 Then
                    If Not oGrnResult.Tables(0).Rows.Count = 0 Then
                        ' Blanking TxnNo and setting the date to today makes the fetched receiving
                        ' master load as a new return instead of the receiving's own number and
                        ' date.
                        oGrnResult.Tables(0).Rows(0)(clsGoodsReturn.TableCol.TxnNo.ToString) = String.Empty
                        oGrnResult.Tables(0).Rows(0)(clsGoodsReturn.TableCol.RevNo.ToString) = strRevTxnNo
                        oGrnResult.Tables(0).Rows(0)(clsGoodsReturn.TableCol.TxnDate.ToString()) = Today
                        ' Populating first and then resetting means InitNewTransactionValue
                        ' overrides the transaction number, revision, status and date controls
                        ' that PopulateTxnMasterData filled.
                        PopulateTxnMasterData(oGrnResult)
                        InitNewTransactionValue()
                    End If
                End If
            End If
            ' The detail is fetched even when the master query returned nothing.
            Dim oGrnDetailResult As DataSet = oGoodsReceiving.GetTransactionDetailConvertToGoodsReturn(criteria)

            If Not oGrnDetailResult Is Nothing Then
                If oGrnDetailResult.Tables.Count > 0 Then
                    ' Table 0 holds the inventory lines for gc, and table 1 the non-inventory
                    ' lines for gcNonInventory. Detail is populated if either table has rows.
                    Dim isempty As Boolean = True


                    If oGrnDetailResult.Tables(0).Rows.Count = 0 Then
                        gc.DataSource = Nothing
                    Else
                        isempty = False
                    End If

                    ' With only one table returned, this test takes the Else branch, so isempty
                    ' becomes False and population runs even when table 0 is empty.
                    If oGrnDetailResult.Tables.Count > 1 AndAlso oGrnDetailResult.Tables(1).Rows.Count = 0 Then
                        gcNonInventory.DataSource = Nothing
                    Else
                        isempty = False
                    End If


                    If Not isempty Then
                        ' Numbering runs before binding, so the grids show the No values set here.
                        GiveNumberToEachMasterRow(oGrnDetailResult, intRowNo)
                        PopulateTxnDetailData(oGrnDetailResult)
                    End If

                End If
            End If
            oGoodsReceiving = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Writes a running sequence into the No column of every non-deleted row: first table 0, then
    ''' table 1, which continues the same count. Example: currentrow 1, table 0 with three rows of
    ''' which one is deleted gets 1 and 2; table 1 with two rows gets 3 and 4; currentrow returns as
    ''' 5.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then

            For Each DataRow As DataRow In ds.Tables(0).Rows
                ' Writing to a deleted DataRow throws in ADO.NET, so deleted rows are skipped and
                ' take no number.
                If Not DataRow.RowState = DataRowState.Deleted Then
                    ' Table 0 is assumed to have the No column. Only table 1 is checked for it.
                    DataRow(clsGoodsReceiving.TableColName.No.ToString) = currentrow
                    currentrow = currentrow + 1
                End If
            Next
            If ds.Tables.Count > 1 Then
                For Each DataRow As DataRow In ds.Tables(1).Rows

                    If Not DataRow.RowState = DataRowState.Deleted Then
                        ' If table 1 lacks the column, none of its rows are numbered and the
                        ' counter does not advance.
                        If ds.Tables(1).Columns.Contains(clsGoodsReceiving.TableColName.No.ToString) Then
                            DataRow(clsGoodsReceiving.TableColName.No.ToString) = currentrow
                            currentrow = currentrow + 1
                        End If

                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the pending conversion at most once. It exits when AlreadyConvert is set, and any
    ''' FromType other than the receiving type does nothing.
    ''' </summary>
    Public Sub InitConvertFromData()
        If _ConvertFrObj.AlreadyConvert Then
            Exit Sub
        End If
        Dim TxnType As String = _ConvertFrObj.FromType
        Select Case TxnType
            Case "GoodsReceivingMaster_Supplier"
                ' The conversion called below assigns ToType again with its own literal, so the
                ' value set here does not survive.
                _ConvertFrObj.ToType = clsGoodsReceiving.TxnName
                ' The key row follows dsTransaction's first table, which must contain the PO, GRN
                ' and revision lookup columns.
                Dim row As DataRow = dsTransaction.Tables(0).NewRow
                row(clsGoodsReceiving.LookupColName.PONo.ToString) = _ConvertFrObj.StrPONO
                row(clsGoodsReceiving.LookupColName.GRNNo.ToString) = _ConvertFrObj.FromTxnNo
                row(clsGoodsReceiving.LookupColName.GRNRevNo.ToString) = _ConvertFrObj.FromRevNo

                GetConvertGoodsReceivingTxnToGoodsReturn(row)

        End Select
    End Sub

    ''' <summary>
    ''' A blank code exits without clearing any field and without unchecking ChkShipSameBill.
    ''' </summary>
    Protected Sub GetSelectedSuppllierInfo(ByVal SupplierCode As String)

        If SupplierCode.Trim.Equals(String.Empty) Then
            Exit Sub
        End If
        Dim dsSupplier As New DataSet
        dsSupplier = Common.LookupSupplier(gblDbSetting, gstrClientIDCode, SupplierCode)

        If Not dsSupplier Is Nothing AndAlso Not dsSupplier.Tables.Count = 0 AndAlso Not dsSupplier.Tables(0).Rows.Count = 0 Then
            Dim ctrl As New TextEdit

            ' Each custom text box reads the supplier column named "Supplier" plus its Tag. Every
            ' Tag must match an existing column.
            For Each ctrl In txtCustom
                ctrl.EditValue = dsSupplier.Tables(0).Rows(0)("Supplier" & ctrl.Tag.ToString)
            Next

            ' Fax and phone are only overwritten with non-empty values. Otherwise the numbers
            ' already shown stay in place.
            If Not Convert.IsDBNull(dsSupplier.Tables(0).Rows(0)("FaxNo")) Then
                If Not dsSupplier.Tables(0).Rows(0)("FaxNo").ToString.Trim = String.Empty Then
                    txtFaxNo.EditValue = dsSupplier.Tables(0).Rows(0)("FaxNo").ToString.Trim
                End If
            End If

            If Not Convert.IsDBNull(dsSupplier.Tables(0).Rows(0)("TelNo").ToString)

                If Not dsSupplier.Tables(0).Rows(0)("TelNo").ToString.Trim = String.Empty Then
                    txtSuppTelNo.EditValue = dsSupplier.Tables(0).Rows(0)("TelNo").ToString.Trim
                End If
            End If
            ' This attention value is replaced further down when the supplier's attentionTo column
            ' is non-empty.
            cboAttentionTo.EditValue = dsSupplier.Tables(0).Rows(0)(clsGoodsReturn.TableCol.SupplierAttentionTo.ToString).ToString
            If Not dsSupplier.Tables(0).Rows(0)(clsGoodsReturn.TableCol.SupplierCurrency.ToString).ToString = String.Empty Then

                glkCurrency.EditValue = dsSupplier.Tables(0).Rows(0)(clsGoodsReturn.TableCol.SupplierCurrency.ToString).ToString
            End If

            ' Joins the non-empty shipping parts with CRLF, adding a separator only once text has
            ' accumulated. Example: shipAddress1 "A", shipAddress2 empty, shipCity "K" gives "A",
            ' CRLF, "K" with no blank line.
            Dim shipAddress As String = ""

            If Not dsSupplier.Tables(0).Rows(0)("shipAddress1").ToString = String.Empty Then
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipAddress1").ToString
            End If
            If Not dsSupplier.Tables(0).Rows(0)("shipAddress2").ToString = String.Empty Then
                If Not shipAddress.Trim = String.Empty Then
                    shipAddress &= vbCrLf
                End If
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipAddress2").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("shipAddress3").ToString = String.Empty Then
                If Not shipAddress.Trim = String.Empty Then
                    shipAddress &= vbCrLf
                End If
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipAddress3").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("shipAddress4").ToString = String.Empty Then
                If Not shipAddress.Trim = String.Empty Then
                    shipAddress &= vbCrLf
                End If
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipAddress4").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("shipPostcode").ToString = String.Empty Then
                If Not shipAddress.Trim = String.Empty Then
                    shipAddress &= vbCrLf
                End If
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipPostcode").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("shipCity").ToString = String.Empty Then
                If Not shipAddress.Trim = String.Empty Then
                    shipAddress &= vbCrLf
                End If
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipCity").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("shipState").ToString = String.Empty Then
                If Not shipAddress.Trim = String.Empty Then
                    shipAddress &= vbCrLf
                End If
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipState").ToString

            End If

            If Not dsSupplier.Tables(0).Rows(0)("shipCountry").ToString = String.Empty Then
                If Not shipAddress.Trim = String.Empty Then
                    shipAddress &= vbCrLf
                End If
                shipAddress &= dsSupplier.Tables(0).Rows(0)("shipCountry").ToString

            End If

            If Not dsSupplier.Tables(0).Rows(0)("attentionTo").ToString = String.Empty Then
                cboAttentionTo.EditValue = dsSupplier.Tables(0).Rows(0)("attentionTo").ToString
            End If

            ' Built the same way as the shipping address, but also appends the contact person and
            ' contact number.
            Dim billAddress As String = ""

            If Not dsSupplier.Tables(0).Rows(0)("billAddress1").ToString = String.Empty Then
                billAddress &= dsSupplier.Tables(0).Rows(0)("billAddress1").ToString
            End If
            If Not dsSupplier.Tables(0).Rows(0)("billAddress2").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billAddress2").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billAddress3").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billAddress3").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billAddress4").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billAddress4").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billPostcode").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billPostcode").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billCity").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billCity").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billState").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billState").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billCountry").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billCountry").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billContactPerson").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billContactPerson").ToString

            End If
            If Not dsSupplier.Tables(0).Rows(0)("billContactNo").ToString = String.Empty Then
                If Not billAddress.Trim = String.Empty Then
                    billAddress &= vbCrLf
                End If
                billAddress &= dsSupplier.Tables(0).Rows(0)("billContactNo").ToString

            End If


            ' Only the shipping address is shown in MemoAddress. The billing text goes into
            ' dsSearch through SalesComm instead of into a control.
            MemoAddress.EditValue = shipAddress
            SalesComm.UpdateShippingAddress(dsSearch, billAddress)
        Else
            ' When no supplier row is found, the contact fields are cleared, but the currency and
            ' custom fields keep their earlier values.
            MemoAddress.EditValue = Nothing
            txtSuppTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
        End If

        ' Reached after every lookup that did not exit early, so the ship-same-as-bill option is
        ' always reset after a supplier change.
        ChkShipSameBill.Checked = False

    End Sub

    ''' <summary>
    ''' Revision -1 and the default transaction code mark the screen as holding a new, unsaved
    ''' return. InitScreenMode tests the same markers before loading.
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        strTxnCode = gblstrDefaultTxn
        intRevTxnCode = -1
        strRevTxnNo = gblstrDefaultRevision
        txtRevision.Text = strRevTxnNo
        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub
    ''' <summary>
    ''' Keeps a pending, unfinished conversion request so InitConvertFromData can still act on it. A
    ''' finished request is replaced with a fresh one, and a missing request is created.
    ''' </summary>
    Protected Sub InitDefaultValue()

        If cmbSearchBy.Properties.Items.Count > 0 Then

            cmbSearchBy.SelectedIndex = 0
        End If
        InitNewTransactionValue()
        If _ConvertFrObj Is Nothing Then
            _ConvertFrObj = New PurchaseModuleConvertToInfo
        ElseIf _ConvertFrObj.AlreadyConvert Then
            _ConvertFrObj = Nothing
            _ConvertFrObj = New PurchaseModuleConvertToInfo
        End If
    End Sub
    ''' <summary>
    ''' Only View mode with real keys (a non-default number and a revision other than -1) loads an
    ''' existing return. Other cases leave the screen as it is.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = Chronos.EStockCard.ScreenMode.View AndAlso Not InitScreenInfo Is Nothing Then
            strTxnCode = InitScreenInfo.TxnNo
            intRevTxnCode = InitScreenInfo.RevTxnNo
            If Not strTxnCode.Trim = gblstrDefaultTxn AndAlso Not intRevTxnCode = -1 Then
                Dim drGrn As DataRow
                drGrn = dsTransaction.Tables(0).NewRow
                drGrn(clsGoodsReturn.TableCol.TxnNo.ToString()) = strTxnCode
                drGrn(clsGoodsReturn.TableCol.RevNo.ToString()) = intRevTxnCode
                ' The PO is looked up from the revision number alone and stored in the key row
                ' that GetTxnMasterRow reads.
                drGrn(clsGoodsReturn.LookupColName.PONo.ToString()) = PurchaseComm.GetPOForParticularTxn(gblDbSetting, GetXMLPath(), intRevTxnCode.ToString)
                GetTxnMasterRow(drGrn)
                drGrn = Nothing
                EnableControl("AfterValidate")
            End If
        End If
    End Sub
    Protected Sub ClearSearchPanel()

        txtSearchGrnNo.Text = String.Empty
        glkGReturnNo.EditValue = Nothing
        glkGReturnNo.EditValue = String.Empty
        glkSearchSupplier.EditValue = Nothing
        glkSearchSupplier.EditValue = String.Empty
        gcTxnList.DataSource = Nothing
        ' Replaces the advanced-search result object with a fresh instance, so earlier search
        ' criteria do not carry over.
        GrnResultSearch = New clsResultAdvancedSearchPurchase
    End Sub
    ''' <summary>
    ''' The return amount becomes right-aligned numeric input. The value format mask also serves as
    ''' the display format.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
        txtReturnAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtReturnAmount.Properties.Mask.EditMask = gstrValueFormatFormat
        txtReturnAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtReturnAmount.Properties.Mask.MaskType = Mask.MaskType.Numeric
    End Sub
    ''' <summary>
    ''' Lookups are bound before EnableControl applies the empty-state enabling.
    ''' </summary>
    Protected Sub InitData()

        BindLookupToGrid()
        EnableControl(String.Empty)

    End Sub
    ''' <summary>
    ''' The grid table styles are created before the grid and transaction clears run. The amount
    ''' mask is applied last.
    ''' </summary>
    Protected Sub ClearScreen()
        HyperLinkEditAttachment.EditValue = NEW_HYPERLINK_ATTACHMENT
        HyperLinkAddMoreInfo.EditValue = NEW_HYPERLINK_ADD_MORE_NFO
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True
        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()

        ClearSupplierInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ClearSearchPanel()
        AddRestrictKeyStroke()
    End Sub

End Class
