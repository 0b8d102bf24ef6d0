' Refills the report filter boxes of this control each time one gains focus, choosing the data
' source from the current report type in m_strReportType. Cached filter strings sit beside the
' boxes. Each box's EditValueChanged handler empties its cache, and the Enter handlers use a
' non-empty cache first and otherwise read the related box's live value. This lets the item lookup
' be narrowed to the chosen supplier, and the supplier/customer box be narrowed to the chosen item
' when it holds a job id. Report types missing from a Select Case leave the entered box with
' whatever it already holds.
Imports eStockCard.ClientControl
Imports eStockCard.Translation

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Start CBO CONTRO FIELD"

    ''' <summary>
    ''' Read by cboSuppCust_Enter as a JobId filter. It is emptied on each item change, which makes
    ''' that handler fall back to the item lookup's current EditValue instead.
    ''' </summary>
    Private m_strCachedItemCode As String

    Private Sub ItemLookupEdit_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles ItemLookupEdit.EditValueChanged

        m_strCachedItemCode = ""

    End Sub
#End Region

#Region "Serial No"

    Private m_strCachedSerialNo As String

    Private Sub cboSerialNo_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboSerialNo.EditValueChanged

        m_strCachedSerialNo = ""

    End Sub
#End Region

#Region "Location Code"
    Private m_strCachedLocationCode As String

    Private Sub cboLctCode_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboLctCode.EditValueChanged

        m_strCachedLocationCode = ""

    End Sub
#End Region

#Region "Extra Cost Code"
    Private m_strCachedExtraCostCode As String

    Private Sub cboCommon_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboCommon.EditValueChanged

        m_strCachedExtraCostCode = ""

    End Sub
#End Region


#Region "Txn Status"
    Private m_strCachedStatus As String

    Private Sub cboStatus_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboStatus.EditValueChanged

        m_strCachedStatus = ""

    End Sub
#End Region

#Region "Txn Event"
    Private m_strCachedEventCode As String

    Private Sub cboEventCode_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboEventCode.EditValueChanged

        m_strCachedEventCode = ""

    End Sub
#End Region

#Region "Customer"
    ''' <summary>
    ''' Read by ItemLookupEdit_Enter as a SupplierNo filter for the invoice and payment-style
    ''' reports, and emptied whenever the supplier/customer box changes.
    ''' </summary>
    Private m_strCachedSupplier As String

    Private Sub cboSuppCust_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboSuppCust.EditValueChanged

        m_strCachedSupplier = ""

    End Sub
#End Region

#Region "Ref Txn No"
    ''' <summary>
    ''' This clears m_strCachedExtraCostCode, the same field cleared by cboCommon_EditValueChanged,
    ''' so a change in either box empties it.
    ''' </summary>
    Private Sub cboTxnNo_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboTxnNo.EditValueChanged

        m_strCachedExtraCostCode = ""

    End Sub
#End Region

#Region "Area"
    Private m_strCachedArea As String

    Private Sub cboArea_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboArea.EditValueChanged

        m_strCachedArea = ""

    End Sub
#End Region

#Region "End CBO CONTRO FIELD"

    Private Sub ItemLookupEdit_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles ItemLookupEdit.Enter

        ' There is no Case Else, so for any report type not listed here, entering the item lookup
        ' does not reload it and its previous list stays.
        Select Case m_strReportType

            Case clsEnum.stckTxnDailySalesDtlByItem, clsEnum.stckTxnDailySalesSmryByItem, clsEnum.stckTxnDailySalesSmryWithDtlBelow, _
                 clsEnum.stckTxnMonthlySalesDtlByItem, clsEnum.stckTxnMonthlySalesSmryByItem, clsEnum.stckTxnYearlySalesDtlByItem, _
                 clsEnum.stckTxnYearlySalesSmryByItem, clsEnum.stckTxnPurchaseDtlByItem, clsEnum.stckTxnPurchaseSmryByItem, _
                 clsEnum.stckTxnMonthPurchaseDtlByItem, clsEnum.stckTxnMonthPurchaseSmryByItem, _
                 clsEnum.stckTxnYearlyPurchaseDtlByItem, clsEnum.stckTxnYearlyPurchaseSmryByItem, _
                 clsEnum.stckTxnDailyReturnDtlByItem, clsEnum.stckTxnDailyReturnSmryByItem, _
                 clsEnum.stckTxnMonthlyReturnDtlByItem, clsEnum.stckTxnMonthlyReturnSmryByItem, clsEnum.stckTxnYearlyReturnDtlByItem, _
                 clsEnum.stckTxnYearlyReturnSmryByItem, clsEnum.stckTxnPurchaseDebtorDtlByItem, clsEnum.stckTxnPurchaseDeptorSmryByItem, clsEnum.stckTxnMonthPurchaseDebtorDtlByItem, clsEnum.stckTxnMonthPurchaseDeptorSmryByItem, _
                 clsEnum.stckTxnYrlyPurchaseDebtorDtlByItem, clsEnum.stckTxnYrlyPurchaseDeptorSmryByItem _
                 , clsEnum.stckTxnDailySales, clsEnum.stckTxnSmryDailySales, clsEnum.stckTxnSalesByItemGrup _
                 , clsEnum.stckTxnDailySalesByItemBrand, clsEnum.stckTxnMonthlySalesByItemGrup, clsEnum.stckTxnMonthlySalesByItemBrand _
                 , clsEnum.stckTxnYearlySalesByItemGrup, clsEnum.stckTxnYearlySalesByItemBrand _
                 , clsEnum.stckTxnPurchaseByItemGrup, clsEnum.stckTxnPurchaseByItemBrand _
                 , clsEnum.stckTxnMonthlyPurchaseByItemGrup, clsEnum.stckTxnMonthlyPurchaseByItemBrand, clsEnum.stckTxnYearlyPurchaseByItemGrup _
                 , clsEnum.stckTxnYearlyPurchaseByItemBrand
                ' Item-based sales, purchase, return and group/brand reports get the full
                ' inventory list for the user's location, with no supplier narrowing.
                PopulateLookupWithFilter(MySession.DataBase, 1, MySession.UserLocationID, ItemLookupEdit, ItemType.Inventory)


            Case clsEnum.stckTxnDailySalesInvoice

                ' VB compares an unset (Nothing) string as equal to String.Empty, so a cache that
                ' was never assigned also falls through to the box's live value.
                If m_strCachedSupplier <> String.Empty Then
                    ' Single quotes are doubled so the value stays one SQL string literal, e.g. a
                    ' supplier number O'B becomes WHERE SupplierNo = 'O''B'.
                    PopulateInventoryLookup(" WHERE SupplierNo = '" + Replace(m_strCachedSupplier, "'", "''") + "'")
                Else
                    ' The IsNot Nothing test must come first, since AndAlso skips CStr and Trim
                    ' when nothing is selected. The trim only decides whether a value counts as
                    ' chosen, and the untrimmed value goes into the filter.
                    If cboSuppCust.EditValue IsNot Nothing AndAlso CStr(cboSuppCust.EditValue).Trim() <> String.Empty Then
                        PopulateInventoryLookup(" WHERE SupplierNo = '" + Replace(CStr(cboSuppCust.EditValue), "'", "''") + "'")
                    Else

                        ' With no supplier from either source, fall back to the unfiltered
                        ' inventory list for the location.
                        PopulateLookupWithFilter(MySession.DataBase, 1, MySession.UserLocationID, ItemLookupEdit, ItemType.Inventory)
                    End If
                End If

            ' Same supplier-first order as the invoice case, but the list is filled through
            ' PopulateAllItemLookup and falls back to ItemType.All rather than inventory only.
            Case clsEnum.stckTxnDailySalesInvcPayment, clsEnum.stckTxnSalesByItemGrupWthDtl, clsEnum.stckTxnDailySalesWithDtl _
                 , clsEnum.stckTxnDailySalesCutOffDate

                If m_strCachedSupplier <> String.Empty Then
                    PopulateAllItemLookup(" WHERE SupplierNo = '" + Replace(m_strCachedSupplier, "'", "''") + "'")
                Else
                    If cboSuppCust.EditValue IsNot Nothing AndAlso CStr(cboSuppCust.EditValue).Trim() <> String.Empty Then
                        PopulateAllItemLookup(" WHERE SupplierNo = '" + Replace(CStr(cboSuppCust.EditValue), "'", "''") + "'")
                    Else
                        PopulateLookupWithFilter(MySession.DataBase, 1, MySession.UserLocationID, ItemLookupEdit, ItemType.All)
                    End If
                End If


        End Select

    End Sub

#Region "Serial No"
    Private Sub cboSerialNo_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboSerialNo.Enter

        CleanSerialNumberCombo()

    End Sub
#End Region

#Region "Location Code"
    Private Sub cboLctCode_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboLctCode.Enter

        CleanLocationCombo()

    End Sub
#End Region

#Region "Txn Event"
    Private Sub cboEventCode_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboEventCode.Enter

        ' The event box is rebuilt on every entry: extra-cost reports get the extra-cost list, and
        ' every other report type gets the job list.
        If m_strReportType = clsEnum.stckTxnExtraCost Then
            InitCboCommonExtraCost()
        Else
            InitCboCommonJob()
        End If

    End Sub
#End Region

#Region "Customer"
    Private Sub cboSuppCust_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboSuppCust.Enter

        ' Chooses what the supplier/customer box lists: customers for the sales and return
        ' reports, suppliers for the purchase and extra-cost reports, a job list for the
        ' purchase-debtor reports, and sales-in-charge entries for the two vehicle history
        ' reports.
        Select Case m_strReportType

            Case clsEnum.stckTxnItemByJob

                ' For item-by-job reports the item lookup holds a job id, so the cached item code
                ' or, failing that, the lookup's current value filters by JobId, with quotes
                ' doubled as in the item handler. With neither, all suppliers load.
                If m_strCachedItemCode <> String.Empty Then
                    PopulateSuppCustLookup(" WHERE JobId = '" + Replace(m_strCachedItemCode, "'", "''") + "' ")
                Else
                    If ItemLookupEdit.EditValue IsNot Nothing AndAlso CStr(ItemLookupEdit.EditValue).Trim() <> String.Empty Then
                        PopulateSuppCustLookup(" WHERE JobId = '" + Replace(CStr(ItemLookupEdit.EditValue), "'", "''") + "' ")
                    Else
                        LoadSupplierLE()
                    End If
                End If

            Case clsEnum.stckTxnCommonJob, clsEnum.stckTxnDailySalesByItemBrand _
                 , clsEnum.stckTxnMonthlySales, clsEnum.stckTxnSmryMonthlySales, clsEnum.stckTxnMonthlySalesByItemGrup, clsEnum.stckTxnMonthlySalesByItemBrand _
                 , clsEnum.stckTxnMonthlySalesByItemGrupWthDtl, clsEnum.stckTxnYearlySales, clsEnum.stckTxnSmryYearlySales _
                 , clsEnum.stckTxnYearlySalesByItemGrup, clsEnum.stckTxnYearlySalesByItemGrupWthDtl _
                 , clsEnum.stckTxnDailyReturnGoods, clsEnum.stckTxnSmryDailyReturnGoods _
                 , clsEnum.stckTxnMonthlyReturnGoods, clsEnum.stckTxnSmryMonthlyReturnGoods, clsEnum.stckTxnYearlyReturnGoods, clsEnum.stckTxnSmryYearlyReturnGoods _
                 , clsEnum.stckTxnDailyReturnGoodsByItemGrup

                LoadCustomerLE()

            Case clsEnum.stckTxnCommonExtraCost _
                 , clsEnum.stckTxnPurchase, clsEnum.stckTxnSmryPurchase, clsEnum.stckTxnPurchaseByItemGrupWthDtl _
                 , clsEnum.stckTxnMonthlyPurchase, clsEnum.stckTxnMonthlySmryPurchase, clsEnum.stckTxnMonthlyPurchsbyItemGroupWthDtl _
                 , clsEnum.stckTxnYearlyPurchase, clsEnum.stckTxnSmryYearlyPurchase _
                 , clsEnum.stckTxnYrlyPurchesByItemGrpWthDtl, clsEnum.stckTxnYrlyPurchesByItemGrp, clsEnum.stckTxnYrlyPurchesByItemBrand

                LoadSupplierLE()

            Case clsEnum.stckTxnPurchaseDebtor, clsEnum.stckTxnMonthPurchaseDebtor, clsEnum.stckTxnYrlyPurchaseDebtor

                InitCboJob()

            Case clsEnum.stckTxnStkVehHistory, clsEnum.stckTxnVehicleHistory

                Dim cboTmpArea As New DataSet

                ' Fetches the sales-in-charge DataSet for the user's location, replacing the
                ' DataSet created just above, and hands it to the populate call together with the
                ' box to fill.
                cboTmpArea = Common.LookupSalesInCharge(MySession.DataBase, MySession.UserLocationID, True)

                ResourceCommon.PopulateSalesInChargeLookup(MySession.DataBase, MySession.UserLocationID, cboSuppCust, cboTmpArea)

        End Select

    End Sub
#End Region

    Private Sub cboUnitCost_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboUnitCost.Enter

        ' stckTxnStkVehHistory uses the variable unit cost lookup while stckTxnVehicleHistory uses
        ' the purchase label lookup. Other report types leave the box untouched.
        Select Case m_strReportType
            Case clsEnum.stckTxnMovementByAmount, clsEnum.stckTxnMovementByVehicle, clsEnum.stckTxnMvByAmtWthDt, clsEnum.stckTxnMvByAmtWthDtByAmt _
                 , clsEnum.stckTxnStkVehHistory

                LookupVariableUnitCost()

            Case clsEnum.stckTxnVehicleHistory

                LookUpPurchaseLabel()

        End Select

    End Sub
#End Region

End Class
