Imports eStockCard.ClientControl
Imports eStockCard.Translation

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Start CBO CONTRO FIELD"

    Private iAmDfauW0i As String

    Private Sub ItemLookupEdit_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles ItemLookupEdit.EditValueChanged

        ' Clearing this makes the next cboSuppCust_Enter filter by the live ItemLookupEdit value.
        iAmDfauW0i = ""

    End Sub
#End Region

#Region "Serial No"

    Private yHjDVrPHHW As String

    Private Sub cboSerialNo_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboSerialNo.EditValueChanged

        yHjDVrPHHW = ""

    End Sub
#End Region

#Region "Location Code"
    Private cT6D9StiSd As String

    Private Sub cboLctCode_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboLctCode.EditValueChanged

        cT6D9StiSd = ""

    End Sub
#End Region

#Region "Extra Cost Code"
    Private amc As String

    Private Sub cboCommon_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboCommon.EditValueChanged

        amc = ""

    End Sub
#End Region


#Region "Txn Status"
    Private XpbDYVB0s2 As String

    Private Sub cboStatus_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboStatus.EditValueChanged

        XpbDYVB0s2 = ""

    End Sub
#End Region

#Region "Txn Event"
    Private amb As String

    Private Sub cboEventCode_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboEventCode.EditValueChanged

        amb = ""

    End Sub
#End Region

#Region "Customer"
    Private gYMDH1sNIe As String

    Private Sub cboSuppCust_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboSuppCust.EditValueChanged

        ' Clearing this makes the next ItemLookupEdit_Enter filter by the live cboSuppCust value
        ' instead of an older one.
        gYMDH1sNIe = ""

    End Sub
#End Region

#Region "Ref Txn No"
    ''' <summary>
    ''' This clears amc, the same field cleared by cboCommon_EditValueChanged, so a change in either
    ''' box empties it.
    ''' </summary>
    Private Sub cboTxnNo_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboTxnNo.EditValueChanged

        amc = ""

    End Sub
#End Region

#Region "Area"
    Private OxODxPNUtd As String

    Private Sub cboArea_EditValueChanged( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboArea.EditValueChanged

        OxODxPNUtd = ""

    End Sub
#End Region

#Region "End CBO CONTRO FIELD"

    ''' <summary>
    ''' The list is rebuilt on every Enter, so it follows filters chosen since the last time the box
    ''' had focus.
    ''' </summary>
    Private Sub ItemLookupEdit_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles ItemLookupEdit.Enter

        ' Select has no Case Else, so for an unlisted report type the item dropdown keeps whatever
        ' it last held.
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
                PopulateLookupWithFilter(MySession.DataBase, 1, MySession.UserLocationID, ItemLookupEdit, ItemType.Inventory)


            Case clsEnum.stckTxnDailySalesInvoice

                ' A cached supplier takes priority. Only when it is empty does the current
                ' cboSuppCust value filter the items.
                If gYMDH1sNIe <> String.Empty Then
                    ' Single quotes are doubled so the value stays inside the SQL string literal.
                    ' For example, AB'C becomes AB''C.
                    PopulateInventoryLookup(" WHERE SupplierNo = '" + Replace(gYMDH1sNIe, "'", "''") + "'")
                Else
                    ' EditValue is checked for Nothing before CStr. Trim sends a blank or
                    ' whitespace-only value to the unfiltered lookup.
                    If cboSuppCust.EditValue IsNot Nothing AndAlso CStr(cboSuppCust.EditValue).Trim() <> String.Empty Then
                        PopulateInventoryLookup(" WHERE SupplierNo = '" + Replace(CStr(cboSuppCust.EditValue), "'", "''") + "'")
                    Else

                        PopulateLookupWithFilter(MySession.DataBase, 1, MySession.UserLocationID, ItemLookupEdit, ItemType.Inventory)
                    End If
                End If

            ' These report types list all item types, not only inventory. With no supplier, the
            ' fallback passes ItemType.All where the case above passes ItemType.Inventory.
            Case clsEnum.stckTxnDailySalesInvcPayment, clsEnum.stckTxnSalesByItemGrupWthDtl, clsEnum.stckTxnDailySalesWithDtl _
                 , clsEnum.stckTxnDailySalesCutOffDate

                If gYMDH1sNIe <> String.Empty Then
                    PopulateAllItemLookup(" WHERE SupplierNo = '" + Replace(gYMDH1sNIe, "'", "''") + "'")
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

        ' The serial-number list is rebuilt every time the box gets focus.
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

        ' Only the extra-cost report gets extra-cost codes. Every other report type gets job
        ' codes.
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

        ' The same box lists customers, suppliers, jobs or sales persons depending on the report
        ' type. Unlisted types leave the list unchanged.
        Select Case m_strReportType

            ' For this report the item box value is used as the JobId filter for the
            ' supplier/customer list.
            Case clsEnum.stckTxnItemByJob

                If iAmDfauW0i <> String.Empty Then
                    PopulateSuppCustLookup(" WHERE JobId = '" + Replace(iAmDfauW0i, "'", "''") + "' ")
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

            ' For vehicle history reports, cboSuppCust is filled with sales persons instead of
            ' suppliers or customers.
            Case clsEnum.stckTxnStkVehHistory, clsEnum.stckTxnVehicleHistory

                Dim cboTmpArea As New DataSet

                cboTmpArea = Common.LookupSalesInCharge(MySession.DataBase, MySession.UserLocationID, True)

                ResourceCommon.PopulateSalesInChargeLookup(MySession.DataBase, MySession.UserLocationID, cboSuppCust, cboTmpArea)

        End Select

    End Sub
#End Region

    Private Sub cboUnitCost_Enter( _
            ByVal c As Object, _
            ByVal e As System.EventArgs) Handles cboUnitCost.Enter

        ' Report types not listed leave the unit-cost dropdown unchanged.
        Select Case m_strReportType
            ' stckTxnStkVehHistory uses the temp-table fill, but stckTxnVehicleHistory uses the
            ' plain fill. Moving either one changes where its unit costs come from.
            Case clsEnum.stckTxnMovementByAmount, clsEnum.stckTxnMovementByVehicle, clsEnum.stckTxnMvByAmtWthDt, clsEnum.stckTxnMvByAmtWthDtByAmt _
                 , clsEnum.stckTxnStkVehHistory

                LookupVariableUnitCost()

            Case clsEnum.stckTxnVehicleHistory

                LookUpPurchaseLabel()

        End Select

    End Sub
#End Region

End Class
