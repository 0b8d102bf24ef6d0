' Loads goods-receiving data into the form's editors and its transaction-list grid.
' PopulateTxnMasterData copies the first row of a master record into the header controls and then
' passes the loaded status to EnableControl. GetGoodsReceiveDetails and GetPurchaseOrderDetail
' build search criteria from the same search controls and from the optional advanced-search
' object. They then query goods-receiving or purchase-order records and bind the result to
' gcTxnList through the shared dsTxnListSource. Whichever search ran last decides the grid's
' columns. FillStatusAccordingToSearch fills cboStatus, and both searches later read cboStatus as
' their status filter.
#Region "Imports"

Imports System.ServiceProcess
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.Charts.Model
Imports DevExpress.Charts.Native
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Chronos.Report.PrintReport
Imports Chronos.Report.PrintReportObjects
Imports Chronos.Report
Imports Chronos.EStockCard.clsMigrationTools
Imports DevExpress.XtraPivotGrid
Imports System.Math
Imports System.Windows.Forms

#End Region

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The parameter has the same name as the form's dsMaster field, so inside this method the bare
    ''' name means the incoming DataSet, and the field is reached only through Me.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        Me.dsMaster.Tables.Clear()
        ' The incoming DataSet must hold at least one table, or Tables(0) throws. Only its first
        ' table is kept.
        Me.dsMaster.Tables.Add(dsMaster.Tables(0).Copy)

        If Me.dsMaster.Tables.Count > 0 Then
            ' Only the first row is read. With zero rows, every editor keeps its previous value
            ' and EnableControl is not called.
            If Me.dsMaster.Tables(0).Rows.Count > 0 Then
                With Me.dsMaster.Tables(0).Rows(0)

                    ' DBNull.ToString() returns an empty string, so a null column and an empty
                    ' column both take the Else branch. Every column read by name must exist in
                    ' the table or the indexer throws. CustomerOrSupplierCode is the only column
                    ' checked with Contains first.
                    If .Item("PoReferenceNo").ToString() <> String.Empty Then
                        txtPoNo.Text = .Item("PoReferenceNo").ToString()
                    Else
                        txtPoNo.Text = String.Empty
                    End If

                    If Me.dsMaster.Tables(0).Columns.Contains("CustomerOrSupplierCode") Then
                        If .Item("CustomerOrSupplierCode").ToString() <> String.Empty Then
                            txtTxnNo.Text = .Item("CustomerOrSupplierCode").ToString()
                        Else
                            txtTxnNo.Text = String.Empty
                        End If
                    End If

                    If .Item("CustomerOrSupplier").ToString() <> String.Empty Then
                        glkSupplier.EditValue = .Item("CustomerOrSupplier").ToString().Trim
                    Else
                        glkSupplier.EditValue = Nothing
                        glkSupplier.EditValue = String.Empty
                    End If

                    If .Item("AttentionTo").ToString().Trim <> String.Empty Then
                        cboAttentionTo.EditValue = .Item("AttentionTo").ToString().Trim
                    Else
                        cboAttentionTo.EditValue = String.Empty
                    End If

                    If .Item("FaxNo").ToString().Trim <> String.Empty Then
                        txtFaxNo.Text = .Item("FaxNo").ToString().Trim
                    Else
                        txtFaxNo.Text = String.Empty
                    End If

                    If .Item("SupplierTelNo").ToString().Trim <> String.Empty Then
                        txtSuppTelNo.Text = .Item("SupplierTelNo").ToString().Trim
                    Else
                        txtSuppTelNo.Text = String.Empty
                    End If

                    If .Item("DeliverTo").ToString().Trim <> String.Empty Then
                        MemoAddress.Text = .Item("DeliverTo").ToString().Trim
                    Else
                        MemoAddress.Text = String.Empty
                    End If

                    If .Item("ReceiveBy").ToString().Trim <> String.Empty Then
                        glkReceiveBy.EditValue = .Item("ReceiveBy").ToString().Trim
                    Else
                        glkReceiveBy.EditValue = Nothing
                        glkReceiveBy.EditValue = String.Empty
                    End If

                    If .Item("CostCenter").ToString().Trim <> String.Empty Then
                        glkCostCenter.EditValue = .Item("CostCenter").ToString().Trim
                    Else
                        glkCostCenter.EditValue = Nothing
                        glkCostCenter.EditValue = String.Empty
                    End If

                    ' If the value is blank or fails IsDate, dtTxnDate is left unchanged. It can
                    ' therefore still show the date from a previously loaded record.
                    If .Item("TxnDate").ToString().Trim <> String.Empty Then
                        If IsDate(.Item("TxnDate")) Then
                            dtTxnDate.EditValue = Date.Parse(.Item("TxnDate").ToString())
                        End If
                    End If

                    If .Item("OperationTaskCode").ToString().Trim <> String.Empty Then
                        ' Unlike the other header fields, OperationTaskCode is checked trimmed but
                        ' assigned without trimming.
                        glkOperationTask.EditValue = .Item("OperationTaskCode").ToString()
                    Else
                        glkOperationTask.EditValue = Nothing
                        glkOperationTask.EditValue = String.Empty
                    End If


                    If .Item("Status").ToString().Trim <> String.Empty Then
                        txtStatus.Text = .Item("Status").ToString().Trim
                    Else
                        txtStatus.Text = String.Empty
                    End If

                    If .Item("Revision").ToString().Trim <> String.Empty Then
                        txtRevision.Text = .Item("Revision").ToString().Trim
                    Else
                        txtRevision.Text = String.Empty
                    End If

                    ' Any non-blank value goes through CBool, so a bit column or text such as
                    ' "True" sets the checkbox. Text that CBool cannot convert throws
                    ' InvalidCastException.
                    If .Item("UpliftingPoint").ToString().Trim <> String.Empty Then
                        ChkShipSameBill.Checked = CBool(.Item("UpliftingPoint"))
                    Else
                        ChkShipSameBill.Checked = False
                    End If
                    txtSuppDoNO.Text = GetString(.Item("SuppDoNO"))
                    ' ReserveCol1 to ReserveCol8 are copied as-is, with no trimming, and a null
                    ' value becomes an empty box.
                    txtReserveCol1.Text = .Item("ReserveCol1").ToString()
                    txtReserveCol2.Text = .Item("ReserveCol2").ToString()
                    txtReserveCol3.Text = .Item("ReserveCol3").ToString()
                    txtReserveCol4.Text = .Item("ReserveCol4").ToString()
                    txtReserveCol5.Text = .Item("ReserveCol5").ToString()
                    txtReserveCol6.Text = .Item("ReserveCol6").ToString()
                    txtReserveCol7.Text = .Item("ReserveCol7").ToString()
                    txtReserveCol8.Text = .Item("ReserveCol8").ToString()

                    ' ReserveCol9 and ReserveCol10 follow the TxnDate rule: a blank or non-date
                    ' value leaves the date editor's earlier value in place.
                    If .Item("ReserveCol9").ToString().Trim <> String.Empty Then
                        If IsDate(.Item("ReserveCol9")) Then
                            dtpReserveCol9.EditValue = Date.Parse(.Item("ReserveCol9").ToString())
                        End If
                    End If

                    If .Item("ReserveCol10").ToString().Trim <> String.Empty Then
                        If IsDate(.Item("ReserveCol10")) Then
                            dtpReserveCol10.EditValue = Date.Parse(.Item("ReserveCol10").ToString())
                        End If
                    End If

                    ' ReserveCol11 to ReserveCol14 are set only when the text passes IsNumeric.
                    ' Otherwise the spin editor keeps its earlier value. For example, "12.5" is
                    ' converted through GetDouble, while "n/a" is skipped.
                    If .Item("ReserveCol11").ToString().Trim <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol11").ToString()) Then
                            spnReserveCol11.EditValue = GetDouble(.Item("ReserveCol11").ToString())
                        End If
                    End If

                    If .Item("ReserveCol12").ToString().Trim <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol12").ToString()) Then
                            spnReserveCol12.EditValue = GetDouble(.Item("ReserveCol12").ToString())
                        End If
                    End If

                    If .Item("ReserveCol13").ToString().Trim <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol13").ToString()) Then
                            spnReserveCol13.EditValue = GetDouble(.Item("ReserveCol13").ToString())
                        End If
                    End If

                    If .Item("ReserveCol14").ToString().Trim <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol14").ToString()) Then
                            spnReserveCol14.EditValue = GetDouble(.Item("ReserveCol14").ToString())
                        End If
                    End If

                    If .Item("ReserveCol15").ToString().Trim <> String.Empty Then
                        MemoReserveCol15.EditValue = .Item("ReserveCol15").ToString().Trim
                    Else
                        MemoReserveCol15.EditValue = String.Empty
                    End If

                    If .Item("Remark").ToString().Trim <> String.Empty Then
                        MemoRemark.Text = .Item("Remark").ToString().Trim
                    Else
                        MemoRemark.Text = String.Empty
                    End If

                End With

                ' This runs after every editor has been filled and receives the status exactly as
                ' it was just shown in txtStatus.
                EnableControl(txtStatus.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sender is used only to decide whether an empty result is reported. A click on a SimpleButton
    ''' shows a message, while calls from other senders stay silent.
    ''' </summary>
    Protected Sub GetGoodsReceiveDetails(ByVal Sender As Object)
        Dim objGoodsReceived As clsNewGoodsReceiving
        Dim dsGoodsReceiveSearchResult As DataSet
        Dim criteria As New clsNewGoodsReceiving.SearchGoodsReceivingCriteria

        ' A null or whitespace-only GRN choice becomes String.Empty, meaning no GRN filter. A
        ' non-blank value is passed untrimmed, because only the test trims it. Supplier and status
        ' follow the same rule, while the PO number is trimmed before use.
        If Not glkGRNNo.EditValue Is Nothing Then
            If glkGRNNo.EditValue.ToString().Trim <> String.Empty Then
                criteria.strGRNNo = glkGRNNo.EditValue.ToString
            Else
                criteria.strGRNNo = String.Empty
            End If
        Else
            criteria.strGRNNo = String.Empty
        End If

        If txtSearchPoNo.Text.Trim() <> String.Empty Then
            criteria.strPONO = txtSearchPoNo.Text.Trim
        Else
            criteria.strPONO = String.Empty
        End If

        If Not glkSearchSupplier.EditValue Is Nothing Then
            If glkSearchSupplier.EditValue.ToString().Trim <> String.Empty Then
                criteria.strSupplier = glkSearchSupplier.EditValue.ToString
            Else
                criteria.strSupplier = String.Empty
            End If
        Else
            criteria.strSupplier = String.Empty
        End If

        If Not cboStatus.EditValue Is Nothing Then
            If cboStatus.EditValue.ToString().Trim <> String.Empty Then
                criteria.strStatus = cboStatus.EditValue.ToString
            Else
                criteria.strStatus = String.Empty
            End If
        Else
            criteria.strStatus = String.Empty
        End If

        ' When an advanced-search object exists, its names, users and date range are added to the
        ' criteria alongside the basic filters.
        If objAdvanceSearch IsNot Nothing Then
            criteria.SupplierName = GetString(objAdvanceSearch.SupplierName)
            criteria.CreatorUser = GetString(objAdvanceSearch.CreatorUser)
            criteria.ModUser = GetString(objAdvanceSearch.ModifiedUser)
            criteria.TxnDateFrom = objAdvanceSearch.TxnFromDate
            criteria.TxnDateTo = objAdvanceSearch.TxnToDate
        End If

        objGoodsReceived = New clsNewGoodsReceiving(MyComp.MyCompanyProfile)
        dsGoodsReceiveSearchResult = objGoodsReceived.GetGoodsReceivingDetail(MyComp.MyModule, criteria)

        If Not dsGoodsReceiveSearchResult Is Nothing Then
            If dsGoodsReceiveSearchResult.Tables.Contains("GoodsReceive") Then
                ' The result table is copied into dsTxnListSource for the same reason: a DataTable can sit in
                ' only one DataSet. Clearing dsTxnListSource first drops the previous search, so only
                ' "GoodsReceive" remains.
                dsTxnListSource.Tables.Clear()
                dsTxnListSource.Tables.Add(dsGoodsReceiveSearchResult.Tables("GoodsReceive").Copy)
                ' The grid is bound to a DataView created through a DataViewManager over
                ' dsTxnListSource, rather than to the table itself.
                Dim dsManager As New DataViewManager(dsTxnListSource)
                Dim defaultView2 As DataView = dsManager.CreateDataView(dsTxnListSource.Tables("GoodsReceive"))
                ' Setting DataSource to Nothing before the new view clears the old binding, so the
                ' grid builds its columns again from the new table.
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = defaultView2
                ' The saved layout is applied after binding, so it acts on the new columns. The
                ' caption and sort settings below come after it and take precedence over the
                ' layout.
                Call MyComp.ApplyGridLayout(GridViewTxnList, clsLayout.TransactionList, MyComp.UserProfile.UserID, MyComp.MyModule)

                GridViewTxnList.Columns("GoodsReceiveMasterId").Caption = "GRN ID"

                If TypeOf (Sender) Is SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        objGoodsReceived = Nothing
        ' These column settings run whether or not a new result was bound, so they act on
        ' whichever columns the grid currently holds. Setting SortIndex to 0 makes Creator the
        ' first sort key.
        GridViewTxnList.Columns("GoodsReceiveMasterId").Visible = False
        GridViewTxnList.Columns("OrderingOrReceivingItem").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("Creator").SortIndex = 0
        GridViewTxnList.Columns("Creator").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' The status list depends on the search type. "Dispatched" offers only "Fully". "Unmatched"
    ''' starts with a blank item, so its default index 0 gives an empty EditValue, which the search
    ''' routines turn into an empty status filter. Any other value leaves the list unchanged.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case "Dispatched"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add("Fully")
                cboStatus.SelectedIndex = 0
            Case "Unmatched"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add("Balance")
                cboStatus.Properties.Items.Add("Fully")
                cboStatus.Properties.Items.Add("Over")
                cboStatus.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' This mirrors GetGoodsReceiveDetails but queries purchase orders. It still passes the GRN
    ''' choice as a criterion and reads the result table named "PO".
    ''' </summary>
    Protected Sub GetPurchaseOrderDetail(ByVal Sender As Object)
        Dim objPurchaseOrder As clsNewPurchaseOrder
        Dim dsPurchaseOrderSearchResult As DataSet
        Dim criteria As New clsNewPurchaseOrder.SearchPurchaseOrderCriteria

        If Not glkGRNNo.EditValue Is Nothing Then
            If glkGRNNo.EditValue.ToString().Trim <> String.Empty Then
                criteria.strGRNNo = glkGRNNo.EditValue.ToString
            Else
                criteria.strGRNNo = String.Empty
            End If
        Else
            criteria.strGRNNo = String.Empty
        End If

        If txtSearchPoNo.Text.Trim() <> String.Empty Then
            criteria.strPoNo = txtSearchPoNo.Text.Trim
        Else
            criteria.strPoNo = String.Empty
        End If

        If Not glkSearchSupplier.EditValue Is Nothing Then
            If glkSearchSupplier.EditValue.ToString().Trim <> String.Empty Then
                criteria.strSupplier = glkSearchSupplier.EditValue.ToString
            Else
                criteria.strSupplier = String.Empty
            End If
        Else
            criteria.strSupplier = String.Empty
        End If

        If Not cboStatus.EditValue Is Nothing Then
            If cboStatus.EditValue.ToString().Trim <> String.Empty Then
                criteria.strStatus = cboStatus.EditValue.ToString
            Else
                criteria.strStatus = String.Empty
            End If
        Else
            criteria.strStatus = String.Empty
        End If

        If objAdvanceSearch IsNot Nothing Then
            criteria.SupplierName = GetString(objAdvanceSearch.SupplierName)
            criteria.CreatorUser = GetString(objAdvanceSearch.CreatorUser)
            criteria.ModUser = GetString(objAdvanceSearch.ModifiedUser)
            criteria.TxnDateFrom = objAdvanceSearch.TxnFromDate
            criteria.TxnDateTo = objAdvanceSearch.TxnToDate
        End If

        objPurchaseOrder = New clsNewPurchaseOrder(MyComp.MyCompanyProfile)

        ' A non-blank completedOnlyFilter replaces whatever status the user picked with the string of
        ' TxnType.ssComplete. It runs after the criteria are built, so it always wins over
        ' cboStatus.
        If completedOnlyFilter IsNot Nothing AndAlso completedOnlyFilter.Trim() <> String.Empty Then
            criteria.strStatus = TxnType.ssComplete.ToString
        End If

        ' The module and the finished criteria, including any status forced by
        ' completedOnlyFilter, go to GetPurchaseOrderDetailByGRN.
        dsPurchaseOrderSearchResult = objPurchaseOrder.GetPurchaseOrderDetailByGRN(MyComp.MyModule, criteria)

        If Not dsPurchaseOrderSearchResult Is Nothing Then
            If dsPurchaseOrderSearchResult.Tables.Contains("PO") Then
                ' The previous search's table is dropped and a copy of "PO" is added, so
                ' dsTxnListSource holds only this result.
                dsTxnListSource.Tables.Clear()
                dsTxnListSource.Tables.Add(dsPurchaseOrderSearchResult.Tables("PO").Copy)
                Dim dsManager As New DataViewManager(dsTxnListSource)
                Dim defaultView2 As DataView = dsManager.CreateDataView(dsTxnListSource.Tables("PO"))
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = defaultView2
                ' PO No is sorted ascending before the layout is applied. The later Creator
                ' settings then make Creator the first sort key.
                GridViewTxnList.Columns("PO No").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                Call MyComp.ApplyGridLayout(GridViewTxnList, clsLayout.TransactionList, MyComp.UserProfile.UserID, MyComp.MyModule)

                GridViewTxnList.Columns("PurchaseOrderMasterId").Caption = "PO ID"

                ' The empty-result message appears only when a SimpleButton triggered the search,
                ' the same rule as in the goods-receiving search.
                If TypeOf (Sender) Is SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        objPurchaseOrder = Nothing
        ' As in the goods-receiving search, these settings run even when no "PO" table came back.
        ' They then apply to whatever the grid was last bound to.
        GridViewTxnList.Columns("PurchaseOrderMasterId").Visible = False
        GridViewTxnList.Columns("OrderingOrReceivingItem").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("Creator").SortIndex = 0
        GridViewTxnList.Columns("Creator").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

End Class
