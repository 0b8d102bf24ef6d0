' Loads a purchase order into the form and handles voiding it. The first row of a searched master
' table is copied into moDsMaster and shown in the header controls. Detail rows come from a
' clsNewPurchaseOrder query and are held in mdsDetails, which is bound to the transaction grid;
' the query's criteria come from the search controls plus the optional mobjCriteria. Other
' handlers pick a supplier through the common search screen and replace moDsMaster with data from
' the more-info screen. Both loading and voiding end by passing the status text to EnableControl,
' so the status must be set before that call.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.SqlClient
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports CRCalcEngine

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Populate master & details data"

    'Fill information got from search to screen 
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        ' Only the first table of dsMaster is copied, so dsMaster must hold at least one table.
        ' The count check below runs after this copy. Because a copy is stored, later edits to
        ' moDsMaster do not change the caller's dataset.
        moDsMaster.Tables.Clear()
        moDsMaster.Tables.Add(dsMaster.Tables(0).Copy())

        If moDsMaster.Tables.Count > 0 Then
            If moDsMaster.Tables(0).Rows.Count > 0 Then
                ' Only the first row is read. Each column goes through ToString, so a DBNull value
                ' becomes an empty string and takes the else branch.
                With moDsMaster.Tables(0).Rows(0)
                    'Start Purchase Order Header
                    'Po No
                    If .Item("PoNo").ToString() <> String.Empty Then
                        txtPoNo.Text = .Item("PoNo").ToString()
                    Else
                        txtPoNo.Text = String.Empty
                    End If
                    'Supplier
                    If .Item("Supplier").ToString() <> String.Empty Then
                        glkSupplier.EditValue = .Item("Supplier").ToString().Trim()
                    Else
                        ' The lookup is reset in two steps, first to Nothing and then to an empty
                        ' string, so the editor ends up holding an empty string rather than null.
                        glkSupplier.EditValue = Nothing
                        glkSupplier.EditValue = String.Empty
                    End If
                    'Attention to
                    If .Item("AttentionTo").ToString().Trim() <> String.Empty Then
                        cboAttentionTo.EditValue = .Item("AttentionTo").ToString().Trim()
                    Else
                        cboAttentionTo.EditValue = String.Empty
                    End If
                    'Fax No
                    If .Item("FaxNo").ToString().Trim() <> String.Empty Then
                        txtFaxNo.Text = .Item("FaxNo").ToString().Trim()
                    Else
                        txtFaxNo.Text = String.Empty
                    End If
                    'Contact No.
                    If .Item("ContactNo").ToString().Trim() <> String.Empty Then
                        txtSuppTelNo.Text = .Item("ContactNo").ToString().Trim()
                    Else
                        txtSuppTelNo.Text = String.Empty
                    End If
                    'Shipping To
                    If .Item("ShippingTo").ToString().Trim() <> String.Empty Then
                        MemoAddress.Text = .Item("ShippingTo").ToString().Trim()
                    Else
                        MemoAddress.Text = String.Empty
                    End If
                    'Payment Term
                    If .Item("PaymentTerm").ToString().Trim() <> String.Empty Then
                        glkPaymentTerm.EditValue = .Item("PaymentTerm").ToString().Trim()
                    Else
                        glkPaymentTerm.EditValue = Nothing
                        glkPaymentTerm.EditValue = String.Empty
                    End If
                    'Currency 
                    If .Item("Currency").ToString().Trim() <> String.Empty Then
                        glkCurrency.EditValue = .Item("Currency").ToString().Trim()
                    Else
                        glkCurrency.EditValue = Nothing
                        glkCurrency.EditValue = String.Empty
                    End If
                    'Cost Center
                    If .Item("CostCenter").ToString().Trim() <> String.Empty Then
                        glkCostCenter.EditValue = .Item("CostCenter").ToString().Trim()
                    Else
                        glkCostCenter.EditValue = Nothing
                        glkCostCenter.EditValue = String.Empty
                    End If
                    'Ship Method
                    If .Item("ShippingMethod").ToString().Trim() <> String.Empty Then
                        glkShipMethod.EditValue = .Item("ShippingMethod").ToString().Trim()
                    Else
                        glkShipMethod.EditValue = Nothing
                        glkShipMethod.EditValue = String.Empty
                    End If
                    'Ship Term
                    If .Item("ShippingTerm").ToString().Trim() <> String.Empty Then
                        glkShipTerm.EditValue = .Item("ShippingTerm").ToString().Trim()
                    Else
                        glkShipTerm.EditValue = Nothing
                        glkShipTerm.EditValue = String.Empty
                    End If
                    ' Txn Date
                    If .Item("TxnDate").ToString().Trim() <> String.Empty Then
                        ' The date editor is assigned only when the value passes IsDate. An empty
                        ' or unparseable value leaves the editor with whatever value it already
                        ' held.
                        If IsDate(.Item("TxnDate")) = True Then
                            dtTxnDate.EditValue = DateTime.Parse(.Item("TxnDate").ToString())
                        End If
                    End If
                    'Net Amount 
                    If .Item("NetAmount").ToString().Trim() <> String.Empty Then
                        txtNetAmount.Text = .Item("NetAmount").ToString().Trim()
                    Else
                        txtNetAmount.Text = String.Empty
                    End If
                    If .Item("TaxScheme").ToString.Trim <> String.Empty Then
                        ' Unlike the other lookups, the raw column value is assigned here, not its
                        ' trimmed string.
                        glkTaxScheme.EditValue = .Item("TaxScheme")
                    Else
                        glkTaxScheme.EditValue = String.Empty
                    End If
                    'Status
                    If .Item("Status").ToString().Trim() <> String.Empty Then
                        txtStatus.Text = .Item("Status").ToString().Trim()
                    Else
                        txtStatus.Text = String.Empty
                    End If
                    'Revision
                    If .Item("Revision").ToString().Trim() <> String.Empty Then
                        txtRevision.EditValue = .Item("Revision").ToString().Trim()
                    Else
                        txtRevision.EditValue = String.Empty
                    End If
                    'Remark
                    If .Item("Remark").ToString().Trim() <> String.Empty Then
                        MemoRemark.Text = .Item("Remark").ToString().Trim()
                    Else
                        MemoRemark.Text = String.Empty
                    End If
                    'Shipping same as billing
                    If .Item("ShipBillSame").ToString().Trim() <> String.Empty Then
                        ' CBool accepts a Boolean bit value or text such as "True" or "1".
                        ' Non-empty text that cannot convert, such as "abc", raises an
                        ' InvalidCastException here.
                        ChkShipSameBill.Checked = CBool(.Item("ShipBillSame"))
                    Else
                        ChkShipSameBill.Checked = False
                    End If

                    'End Purchase Order Header 
                    'Reserve Cols

                    txtReserveCol1.Text = .Item("ReserveCol1").ToString()
                    ' Reserve columns 1 to 8 are copied as plain, untrimmed text, and DBNull shows
                    ' as blank.
                    txtReserveCol2.Text = .Item("ReserveCol2").ToString()
                    txtReserveCol3.Text = .Item("ReserveCol3").ToString()
                    txtReserveCol4.Text = .Item("ReserveCol4").ToString()
                    txtReserveCol5.Text = .Item("ReserveCol5").ToString()
                    txtReserveCol6.Text = .Item("ReserveCol6").ToString()
                    txtReserveCol7.Text = .Item("ReserveCol7").ToString()
                    txtReserveCol8.Text = .Item("ReserveCol8").ToString()

                    'Reserve Col 9
                    If .Item("ReserveCol9").ToString().Trim() <> String.Empty Then
                        If IsDate(.Item("ReserveCol9")) = True Then
                            ' As with TxnDate, an empty or non-date value leaves dtpReserveCol9
                            ' unchanged.
                            dtpReserveCol9.EditValue = DateTime.Parse(.Item("ReserveCol9").ToString())
                        End If
                    End If

                    'Reserve Col10
                    If .Item("ReserveCol10").ToString().Trim() <> String.Empty Then
                        If IsDate(.Item("ReserveCol10")) = True Then
                            dtpReserveCol10.EditValue = DateTime.Parse(.Item("ReserveCol10").ToString())
                        End If
                    End If

                    'Reserve Col11
                    If .Item("ReserveCol11").ToString().Trim() <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol11").ToString()) Then
                            ' The spin editor is set only when the text passes IsNumeric.
                            ' Otherwise it keeps its previous value.
                            spnReserveCol11.EditValue = GetDouble(.Item("ReserveCol11").ToString())
                        End If
                    End If

                    'Reserve Col12
                    If .Item("ReserveCol12").ToString().Trim() <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol12").ToString()) Then
                            spnReserveCol12.EditValue = GetDouble(.Item("ReserveCol12").ToString())
                        End If
                    End If

                    'Reserve Col13
                    If .Item("ReserveCol13").ToString().Trim() <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol13").ToString()) Then
                            spnReserveCol13.EditValue = GetDouble(.Item("ReserveCol13").ToString())
                        End If
                    End If

                    'Reserve Col14
                    If .Item("ReserveCol14").ToString().Trim() <> String.Empty Then
                        If IsNumeric(.Item("ReserveCol14").ToString()) Then
                            spnReserveCol14.EditValue = GetDouble(.Item("ReserveCol14").ToString())
                        End If
                    End If

                    'Reserve Col15
                    If .Item("ReserveCol15").ToString().Trim() <> String.Empty Then
                        MemoReserveCol15.EditValue = .Item("ReserveCol15").ToString().Trim()
                    Else
                        MemoReserveCol15.EditValue = String.Empty
                    End If

                    'Remark
                    If .Item("Remark").ToString().Trim() <> String.Empty Then
                        MemoRemark.Text = .Item("Remark").ToString().Trim()
                    Else
                        MemoRemark.Text = String.Empty
                    End If

                    'Disable controls when record is completed 
                    EnableControl(txtStatus.Text)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the search criteria from the search controls, where a Nothing or blank editor value
    ''' becomes an empty string. It then queries the detail rows, copies them into mdsDetails, and
    ''' rebinds gcTxnList.
    ''' </summary>
    Protected Sub GetPurchaseDetail(ByVal Sender As Object)
        Dim objPurchaseOrderBiz As clsNewPurchaseOrder
        Dim dsPurchaseOrderDetail As DataSet
        Dim objCriteria As New clsNewPurchaseOrder.SearchPurchaseOrderCriteria
        'Po No.
        If Not glkPONo.EditValue Is Nothing Then
            ' The blank test uses the trimmed value, but a non-blank value is stored untrimmed.
            If glkPONo.EditValue.ToString().Trim <> String.Empty Then
                objCriteria.strPoNo = glkPONo.EditValue.ToString
            Else
                objCriteria.strPoNo = String.Empty
            End If

        Else
            objCriteria.strPoNo = String.Empty
        End If

        'Supplier
        If Not glkSearchSupplier.EditValue Is Nothing Then
            If glkSearchSupplier.EditValue.ToString().Trim <> String.Empty Then
                objCriteria.strSupplier = glkSearchSupplier.EditValue.ToString
            Else
                objCriteria.strSupplier = String.Empty
            End If
        Else
            objCriteria.strSupplier = String.Empty
        End If

        'Status
        If Not cboStatus.EditValue Is Nothing Then
            If cboStatus.EditValue.ToString().Trim <> String.Empty Then
                objCriteria.strStatus = cboStatus.EditValue.ToString
            Else
                objCriteria.strStatus = String.Empty
            End If
        Else
            objCriteria.strStatus = String.Empty
        End If

        'Copy Additional criteria
        If mobjCriteria IsNot Nothing Then
            objCriteria.SupplierName = GetString(mobjCriteria.SupplierName)
            objCriteria.CreatorUser = GetString(mobjCriteria.CreatorUser)
            objCriteria.ModUser = GetString(mobjCriteria.ModifiedUser)
            objCriteria.TxnDateFrom = mobjCriteria.TxnFromDate
            objCriteria.TxnDateTo = mobjCriteria.TxnToDate
        End If

        objPurchaseOrderBiz = New clsNewPurchaseOrder(objMain.UserInfo)
        ' A non-blank mstrFromSource replaces any status chosen in cboStatus with the quoted list
        ' '3','2'.
        If mstrFromSource IsNot Nothing AndAlso mstrFromSource.Trim <> String.Empty Then
            objCriteria.strStatus = "'3','2'"
        End If
        dsPurchaseOrderDetail = objPurchaseOrderBiz.GetPurchaseOrderDetail(objMain.CompCode, objCriteria)

        If Not dsPurchaseOrderDetail Is Nothing Then
            ' The grid is rebound only when the result contains this named table. Otherwise
            ' mdsDetails and the current binding stay as they were.
            If dsPurchaseOrderDetail.Tables.Contains("GetPurchaseOrderDetailBasedOnCriteria") Then
                mdsDetails.Tables.Clear()

                mdsDetails.Tables.Add(dsPurchaseOrderDetail.Tables("GetPurchaseOrderDetailBasedOnCriteria").Copy())

                Dim moDvTxnList As DataView
                Dim dvmTxnList As DataViewManager
                dvmTxnList = New DataViewManager(mdsDetails)

                moDvTxnList = dvmTxnList.CreateDataView(mdsDetails.Tables("DTPurchaseOrderDetail"))
                ' DataSource is cleared before the new view is assigned, so the grid binds to the
                ' new view from scratch.
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = moDvTxnList
                Call SetGV(GridViewTxnList, SUB_SCR_P_ITEM_LIST, objMain.GetUserAccessRight.UserID, objMain.CompCode)
                With GridViewTxnList
                    ' The caption is set after SetGV, so this text is the one left on the column.
                    .Columns("PoDesc").Caption = oResDocument.GetString("STR_ITEM_DESC")
                End With
                ' Whether the empty-result message appears depends on the sender's type. Only a
                ' SimpleButton sender gets it, so calls that pass the form or any other object
                ' stay silent.
                If TypeOf Sender Is DevExpress.XtraEditors.SimpleButton Then
                    If Me.GridViewTxnList.RowCount = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            End If
        End If
        objPurchaseOrderBiz = Nothing
        ' These column settings run on every call, even when no new table was bound. They require
        ' the grid to already have PoDetailKey and PoDetailID columns.
        GridViewTxnList.Columns("PoDetailKey").Visible = False
        GridViewTxnList.Columns("PoDetailID").OptionsColumn.ShowInCustomizationForm = False
        ' SortIndex 0 makes PoDetailID the first sort key, so detail lines are listed in ascending
        ' ID order.
        GridViewTxnList.Columns("PoDetailID").SortIndex = 0
        GridViewTxnList.Columns("PoDetailID").SortOrder = ColumnSortOrder.Ascending


    End Sub


#End Region 'Populatedata

#Region "EnhanceSearch"

    ''' <summary>
    ''' For search type "A1", the status combo is refilled with a blank entry plus "1", "2" and "3",
    ''' and the blank entry is selected so no status filter applies. Any other type leaves the combo
    ''' unchanged. In every case the search then runs.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)

        Select Case SearchType
            Case "A1"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add("1")
                cboStatus.Properties.Items.Add("2")
                cboStatus.Properties.Items.Add("3")
                cboStatus.SelectedIndex = 0

        End Select
        ' The search handler is called directly, with the form as sender and no event arguments.
        cmdSearch_Click(Me, Nothing)
    End Sub

    'Select supplier from common search screen
    Private Sub cmdSupplierFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSupplierFil.Click
        Dim objResult As SearchRecordResult
        ' The supplier field changes only when the search succeeds and returns exactly one code.
        ' No selection, or several codes, leaves the form unchanged.
        objResult = XtraFrmCommonSearch.SearchRecordResults(XtraFrmCommonSearch.strSupplierSearchType, "Supplier", False)
        If objResult.bStatus Then
            If objResult.arrCode.Count = 1 Then
                glkSupplier.EditValue = objResult.arrCode(0).ToString

                ' Supplier details are fetched after the lookup has been set to the chosen code.
                Call GetSelectedSuppllierInfo(objResult.arrCode(0).ToString())
            End If
        End If
    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim dsMoreInfo As DataSet
        ' The more-info screen receives the master dataset and the current status. Its result
        ' replaces moDsMaster only when it holds at least one row, so a Nothing or empty result
        ' keeps the existing master data.
        dsMoreInfo = XtraFrmCustAddMoreInfo.AddMoreInfo(moDsMaster, txtStatus.Text)
        If dsMoreInfo IsNot Nothing AndAlso dsMoreInfo.Tables.Count > 0 AndAlso dsMoreInfo.Tables(0).Rows.Count > 0 Then
            moDsMaster.Tables.Clear()
            moDsMaster.Tables.Add(dsMoreInfo.Tables(0).Copy())
            ' The first returned table must be named DTPurchaseOrder for this lookup to find it. A
            ' DBNull or False value unchecks the box.
            If Not Convert.IsDBNull(moDsMaster.Tables("DTPurchaseOrder").Rows(0)("ShipBillSame")) Then
                If Convert.ToBoolean(moDsMaster.Tables("DTPurchaseOrder").Rows(0)("ShipBillSame")) = True Then
                    ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub

    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click

        ' The button handler delegates to VoidTxn, so any other caller of VoidTxn gets the same
        ' confirmation and checks.
        VoidTxn()

    End Sub

    Protected Sub VoidTxn()

        ' Button2 (No) is the default, so pressing Enter cancels the void.
        If (DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_VOID_CONFIRM, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No) Then
            Exit Sub
        End If

        ' The void goes ahead only when mintRevTxnNo is not -1. With -1 the method returns after
        ' the confirmation without any further message.
        If mintRevTxnNo <> -1 Then
            Dim objTxnBiz As clsNewPurchaseOrder
            Dim objVoidInfo As VoidInfo = New VoidInfo()
            objVoidInfo.strTxnNo = mstrTxnNo
            objVoidInfo.intRevTxnNo = mintRevTxnNo
            ' The void request combines the form's transaction number and revision with the
            ' purchase order type constant.
            objVoidInfo.strType = Comm.Type_PurchaseOrder

            objTxnBiz = New clsNewPurchaseOrder(objMain.UserInfo)
            ' On success, the status becomes STATUS_CANCEL before EnableControl runs, so the
            ' controls are set for a cancelled record, and the left-hand list is then updated. On
            ' failure, only the message is shown and the form is left as it was.
            If objTxnBiz.VoidTxn(objVoidInfo) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtStatus.Text = STATUS_CANCEL
                Call EnableControl(txtStatus.Text)
                Call UpdateBackTOLHSList()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Sub

#End Region 'EnhanceSearch

End Class
