' Loads the sales return form and fills it from a source document. On load it styles the form,
' adds one hidden, disabled text box per custom label defined for the sales return master table,
' restores or resets the saved grid and layout, and then runs the screen initialisation chain
' ending with the converted-from data and the screen mode. Four conversion routines take a
' selected sales order, picking, delivery order or cash sales row, record the source in
' FromConvertToInfo, load its master into the form as a fresh transaction and copy its inventory
' and non-inventory lines into the detail grids. The closing handler asks about unsaved detail
' changes and then hands the close to the main module tab control.
Imports Chronos.EStockCard.SharedClass
Imports Chronos.EStockCard.SharedClass.Common
Imports Chronos.EStockCard.SharedClass.CommonDataManipulate
Imports Chronos.EStockCard.SharedClass.CommonFunction

Imports System.Data.SqlClient
Imports System.Collections
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports System.Drawing
Imports DevExpress.XtraGrid.Columns
Imports ClsActivationManager
Imports DevExpress.Data
Imports DevExpress.XtraPivotGrid

Partial Public Class XtraFrmSalesReturn

    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Describes the document this return is converted from; the conversion routines below write
    ''' its backing field _FromConvertToInfo directly, recording source type, number, revision and
    ''' SO number with AlreadyConvert reset to False.
    ''' </summary>
    Public Property FromConvertToInfo As SalesModuleConvertToInfo

#Region "Close Form"
    Private Sub XtraFrmSalesReturn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only a close started by the user is handled; other close reasons pass through without
        ' the prompt or the tab cleanup.
        If e.CloseReason = CloseReason.UserClosing Then
            If Not (m_dsSalesReturnDetail Is Nothing) AndAlso m_dsSalesReturnDetail.HasChanges Then

                ' Button2, the No answer, is the default, so pressing Enter takes the discard
                ' branch rather than saving.
                Dim result As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_DISCARD, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then
                    ' A failed save keeps the form open.
                    If Not IsSavedSalesReturnOK() Then e.Cancel = True

                ElseIf result = Windows.Forms.DialogResult.No Then
                    ' Discarding also removes attachments that are pending changes in
                    ' dsAttachment; with no pending attachment changes nothing is removed.
                    If Not (dsAttachment Is Nothing) AndAlso Not (dsAttachment.GetChanges Is Nothing) Then
                        RemoveAttachment(dsAttachment)
                    End If

                ElseIf result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If

            ' When opened from a report, the form closes without notifying the main tab control;
            ' otherwise the tab is closed only if nothing above cancelled the close.
            If m_CallFromReport Then
            Else
                If Not e.Cancel Then
                    frmMain.moduleControl.XtraTabControlMain_CloseButtonClick(Me, Nothing)
                End If
            End If
        End If

    End Sub
#End Region

    Private Sub XtraFrmSalesReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        ApplyModuleRelatedFontColor(lblLine, True, False)
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)

        ApplyDefaultSkinGridView(gv, gc, True, False)
        ApplyDefaultSkinGridView(GridViewTxnList, gcTxnList, True, True)

        ' Custom label text boxes are added before the saved layout is restored, so they already
        ' exist among lycMain's hidden items when its layout is applied.
        InitCustomLabel(CustomTable.SALES_RETURN_MASTER)

        ' The reset flag skips restoring the saved grid and layout once: it is cleared and saved
        ' straight away, so the designer layout shows this time and later loads restore saved
        ' layouts again.
        If My.Settings.remove_sales_return_layout Then
            My.Settings.remove_sales_return_layout = False
            My.Settings.Save()
        Else
            RestorePreviousLayout(gv, GRID_NAME_SALES_RETURN, active_user.UserID, active_module_id)
            RestorePreviousLayout(lycMain, LAYOUT_CONTROL_NAME_SALES_RETURN, active_user.UserID, active_module_id)
        End If

        ' The screen is cleared, base data and defaults set and the existing detail loaded before
        ' InitConvertFromData, so converted-from data is applied last, just before the screen mode
        ' is set.
        ClearScreen()
        InitData()
        InitDefaultValue()
        GetSalesReturnDetail(Me)
        InitConvertFromData()
        InitScreenMode(m_ScreenMode, m_InitScreenInfo)
        glkCustomer.Focus()

    End Sub

    ''' <summary>
    ''' Reads the custom label definitions for the given table through sqlDBOp and creates one
    ''' dynamic text box per definition, named by its reserved column.
    ''' </summary>
    Sub InitCustomLabel(ByVal customTable As String)


        Dim clsICCustomInfoOp As New clsCustomInfoOp
        Dim clsICCustomInfoData As New clsCustomInfoData

        Dim ArrBar As New ArrayList()

        clsICCustomInfoOp.LoadCustomLabel(customTable, sqlDBOp)

        For Each clsICCustomInfoData In clsICCustomInfoOp.GetCustomInfoList
            AddDynamicText(clsICCustomInfoData.reserveCol, clsICCustomInfoData.labelName)
        Next
    End Sub

    ''' <summary>
    ''' Add layoutcontrolitem & textbox dynamically
    ''' </summary>
    ''' <param name="txtName">textbox name</param>
    ''' <param name="txtLabel">textbox label</param>
    ''' <remarks></remarks>
    Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        ' The item goes into the layout's hidden items, so it stays off the visible layout until
        ' placed through customization or a restored layout.
        Dim lyc As New LayoutControlItem
        lycMain.HiddenItems.AddRange(New BaseLayoutItem() {lyc})

        Dim dText As New TextEdit
        ' Name and Tag both carry the reserved column name; the layout item is named by the raw
        ' label instead and captioned with its localised text.
        dText.Name = txtName
        dText.Font = DefaultFont
        dText.Tag = txtName
        lyc.Control = dText

        lyc.Name = txtLabel
        lyc.Text = frmMain.languageControl.GetLocalizeText(txtLabel)
        ' The box is disabled with a white background, so custom values are display-only on this
        ' form.
        lyc.Control.Enabled = False
        lyc.Control.BackColor = Color.White
        lyc.AppearanceItemCaption.Font = DefaultFont
        lyc.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        ' Tracking the box in txtCustom lets ClearDynamicText reach every custom field.
        txtCustom.Add(dText)
    End Sub

    ''' <summary>
    ''' Blanks the value of each text box created by AddDynamicText; the boxes and their layout
    ''' items are kept.
    ''' </summary>
    Sub ClearDynamicText()
        Dim dText As New TextEdit
        For Each dText In txtCustom
            dText.EditValue = String.Empty
        Next
    End Sub


    ''' <summary>
    ''' Loads a selected sales order into the form as a new sales return. The row must have SO
    ''' number and revision columns, and the revision goes through CInt, so a DBNull revision
    ''' throws. When the revision equals UNCONFIRM_REVISION_NUMER only the conversion info is
    ''' recorded; an SO number of STRING_NEW also stops before anything is loaded.
    ''' </summary>
    Protected Sub GetConvertSalesOrderToSalesReturn(ByVal SelectedRow As System.Data.DataRow)
        Dim strSONo As String = SelectedRow(TableSalesOrderMaster.SONO).ToString()
        Dim intRevTxnNo As Integer = CInt(SelectedRow(TableTx.REVISION_NO))
        ' Conversion info is recorded before any check, so it is set even when the method leaves
        ' early.
        _FromConvertToInfo.AlreadyConvert = False
        _FromConvertToInfo.StrSONO = strSONo
        _FromConvertToInfo.FromTxnNo = strSONo
        _FromConvertToInfo.FromRevNo = intRevTxnNo
        _FromConvertToInfo.FromType = ConstDocumentModuleType.Sales.SALES_ORDER
        _FromConvertToInfo.ToType = ConstDocumentModuleType.Sales.SALES_RETURN

        If intRevTxnNo <> UNCONFIRM_REVISION_NUMER Then
            If strSONo.Trim.Equals(STRING_NEW) Then
                Exit Sub
            End If

            Dim info As New clsNewSalesOrder.GetTxnCriteria
            info.strSoNoNo = strSONo
            info.intRevTxnNo = intRevTxnNo
            info.strType = ConstDocumentModuleType.Sales.SALES_RETURN

            Dim objOp As New clsNewSalesOrder(sqlDBOp)

            Dim dsTxnMaster As DataSet

            dsTxnMaster = objOp.GetTransactionMasterConvertToSalesReturn(info)

            If Not (dsTxnMaster Is Nothing) AndAlso dsTxnMaster.Tables.Count > 0 AndAlso dsTxnMaster.Tables(0).Rows.Count > 0 Then

                ' Header fields that belong to the new return are reset before display: reference
                ' blank, reason from m_Reason, transaction date today and due date cleared.
                dsTxnMaster.Tables(0).Rows(0)(TableTx.REFERENCE) = String.Empty
                dsTxnMaster.Tables(0).Rows(0)(TableTx.REASON) = m_Reason
                dsTxnMaster.Tables(0).Rows(0)(TableTx.TXN_DATE) = Today
                dsTxnMaster.Tables(0).Rows(0)(TableTx.DUE_DATE) = DBNull.Value

                ' Sets the search-by selector to the SO number option before the master is
                ' populated.
                cmbSearchBy.EditValue = STR_SONO
                PopulateTxnMasterData(dsTxnMaster)

                ' Runs only when a master row was found; the details below are still fetched when
                ' none was.
                InitNewTransactionValue()

            End If

            Dim dsTxnDetails As DataSet = objOp.GetTransactionDetailConvertToSalesReturn(info)

            If Not (dsTxnDetails Is Nothing) AndAlso dsTxnDetails.Tables.Count > 0 Then
                ' Table 0 holds inventory lines for gc and table 1 the non-inventory lines for
                ' gcNonInventory. The flag stays True only when table 0 is empty and a second
                ' table exists and is empty. Example: tables of 0 and 3 rows clear gc but still
                ' populate; a single empty table clears gc, yet the else branch sets the flag
                ' False, so the details are populated anyway.
                Dim bINeedClearDetail As Boolean = True

                If dsTxnDetails.Tables(0).Rows.Count = 0 Then
                    Me.gc.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If

                If dsTxnDetails.Tables.Count > 1 AndAlso dsTxnDetails.Tables(1).Rows.Count = 0 Then
                    Me.gcNonInventory.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If
                If Not bINeedClearDetail Then
                    ' m_MaxLineNo is passed for numbering the rows before they reach the grids.
                    GiveNumberToEachMasterRow(dsTxnDetails, m_MaxLineNo)
                    PopulateTxnDetailData(dsTxnDetails)
                End If
            End If

            objOp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the sales order conversion for a sales picking, with the SO number from the
    ''' selected row also sent in the criteria. The master comes from GetTransactionMaster rather
    ''' than a return-specific query, and its header fields are overwritten the same way before
    ''' display.
    ''' </summary>
    Protected Sub GetConvertSalesPickingToSalesReturn(ByVal SelectedRow As System.Data.DataRow)
        Dim strPickingNo As String = SelectedRow(TableSalesPickingMaster.PICKING_NO).ToString()
        Dim intRevTxnNo As Integer = CInt(SelectedRow(TableTx.REVISION_NO))
        Dim strSONo As String = SelectedRow(TableSalesOrderMaster.SONO).ToString()
        _FromConvertToInfo.AlreadyConvert = False
        _FromConvertToInfo.StrSONO = strSONo
        _FromConvertToInfo.FromTxnNo = strPickingNo
        _FromConvertToInfo.FromRevNo = intRevTxnNo
        _FromConvertToInfo.FromType = ConstDocumentModuleType.Sales.Sales_Picking
        _FromConvertToInfo.ToType = ConstDocumentModuleType.Sales.SALES_RETURN

        ' Unconfirmed revisions record the conversion info only; a picking number of STRING_NEW
        ' exits before loading.
        If intRevTxnNo <> UNCONFIRM_REVISION_NUMER Then
            If strPickingNo.Trim.Equals(STRING_NEW) Then
                Exit Sub
            End If

            Dim info As New clsNewSalesPicking.GetTxnCriteria
            info.strPickingNo = strPickingNo
            info.intRevTxnNo = intRevTxnNo
            info.strSONO = strSONo
            info.strType = ConstDocumentModuleType.Sales.SALES_RETURN

            Dim objOp As New clsNewSalesPicking(sqlDBOp)

            Dim dsTxnMaster As DataSet

            dsTxnMaster = objOp.GetTransactionMaster(info)

            If Not (dsTxnMaster Is Nothing) AndAlso dsTxnMaster.Tables.Count > 0 AndAlso dsTxnMaster.Tables(0).Rows.Count > 0 Then

                dsTxnMaster.Tables(0).Rows(0)(TableTx.REFERENCE) = String.Empty
                dsTxnMaster.Tables(0).Rows(0)(TableTx.REASON) = m_Reason
                dsTxnMaster.Tables(0).Rows(0)(TableTx.TXN_DATE) = Today
                dsTxnMaster.Tables(0).Rows(0)(TableTx.DUE_DATE) = DBNull.Value

                ' Search-by is set to the sales picking option.
                cmbSearchBy.EditValue = SALES_PICKING
                PopulateTxnMasterData(dsTxnMaster)

                InitNewTransactionValue()
            End If

            Dim dsTxnDetails As DataSet = objOp.GetTransactionDetailConvertToSalesReturn(info)

            If Not (dsTxnDetails Is Nothing) AndAlso dsTxnDetails.Tables.Count > 0 Then

                Dim bINeedClearDetail As Boolean = True

                If dsTxnDetails.Tables(0).Rows.Count = 0 Then
                    Me.gc.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If

                ' With only one result table this else branch clears the flag, so the details are
                ' populated whenever a single table comes back.
                If dsTxnDetails.Tables.Count > 1 AndAlso dsTxnDetails.Tables(1).Rows.Count = 0 Then
                    Me.gcNonInventory.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If
                If Not bINeedClearDetail Then
                    GiveNumberToEachMasterRow(dsTxnDetails, m_MaxLineNo)
                    PopulateTxnDetailData(dsTxnDetails)
                End If
            End If

            objOp = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Delivery order variant: the source number is the DO number, the SO number is sent in the
    ''' criteria, and the master comes from the return-specific query. Early exits and detail rules
    ''' match the sales order routine.
    ''' </summary>
    Protected Sub GetConvertSalesDeliveryOrderToSalesReturn(ByVal SelectedRow As System.Data.DataRow)
        Dim strDONo As String = SelectedRow(TableSalesDeliveryOrderMaster.DONO).ToString()
        Dim intRevTxnNo As Integer = CInt(SelectedRow(TableTx.REVISION_NO))
        Dim strSONo As String = SelectedRow(TableSalesOrderMaster.SONO).ToString()
        _FromConvertToInfo.AlreadyConvert = False
        _FromConvertToInfo.StrSONO = strSONo
        _FromConvertToInfo.FromTxnNo = strDONo
        _FromConvertToInfo.FromRevNo = intRevTxnNo
        _FromConvertToInfo.FromType = ConstDocumentModuleType.Sales.SALES_DELIVEY_ORDER
        _FromConvertToInfo.ToType = ConstDocumentModuleType.Sales.SALES_RETURN

        If intRevTxnNo <> UNCONFIRM_REVISION_NUMER Then
            If strDONo.Trim.Equals(STRING_NEW) Then
                Exit Sub
            End If

            Dim info As New clsNewSalesDeliveryOrder.GetTxnCriteria
            info.strDoNo = strDONo
            info.intRevTxnNo = intRevTxnNo
            info.strSONO = strSONo
            info.strType = ConstDocumentModuleType.Sales.SALES_RETURN

            Dim objOp As New clsNewSalesDeliveryOrder(sqlDBOp)

            Dim dsTxnMaster As DataSet

            dsTxnMaster = objOp.GetTransactionMasterConvertToSalesReturn(info)

            If Not (dsTxnMaster Is Nothing) AndAlso dsTxnMaster.Tables.Count > 0 AndAlso dsTxnMaster.Tables(0).Rows.Count > 0 Then

                dsTxnMaster.Tables(0).Rows(0)(TableTx.REFERENCE) = String.Empty
                dsTxnMaster.Tables(0).Rows(0)(TableTx.REASON) = m_Reason
                dsTxnMaster.Tables(0).Rows(0)(TableTx.TXN_DATE) = Today
                dsTxnMaster.Tables(0).Rows(0)(TableTx.DUE_DATE) = DBNull.Value

                ' Search-by is set to the delivery order option before the master is populated.
                cmbSearchBy.EditValue = SALES_DELIVERY_ORDER
                PopulateTxnMasterData(dsTxnMaster)

                InitNewTransactionValue()
            End If

            Dim dsTxnDetails As DataSet = objOp.GetTransactionDetailConvertToSalesReturn(info)

            If Not (dsTxnDetails Is Nothing) AndAlso dsTxnDetails.Tables.Count > 0 Then

                Dim bINeedClearDetail As Boolean = True

                If dsTxnDetails.Tables(0).Rows.Count = 0 Then
                    Me.gc.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If

                If dsTxnDetails.Tables.Count > 1 AndAlso dsTxnDetails.Tables(1).Rows.Count = 0 Then
                    Me.gcNonInventory.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If
                ' Details are populated unless both result tables exist and are empty.
                If Not bINeedClearDetail Then
                    GiveNumberToEachMasterRow(dsTxnDetails, m_MaxLineNo)
                    PopulateTxnDetailData(dsTxnDetails)
                End If
            End If
            objOp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Cash sales variant: the cash number identifies the source. The SO number read from the
    ''' selected row is recorded in the conversion info but not sent in the criteria.
    ''' </summary>
    Protected Sub GetConvertCashSalesOrderToSalesReturn(ByVal SelectedRow As System.Data.DataRow)
        Dim strCSONo As String = SelectedRow(TableCashSalesMaster.CASH_NO).ToString()
        Dim intRevTxnNo As Integer = CInt(SelectedRow(TableTx.REVISION_NO))
        Dim strSONo As String = SelectedRow(TableSalesOrderMaster.SONO).ToString()
        _FromConvertToInfo.AlreadyConvert = False
        _FromConvertToInfo.StrSONO = strSONo
        _FromConvertToInfo.FromTxnNo = strCSONo
        _FromConvertToInfo.FromRevNo = intRevTxnNo
        _FromConvertToInfo.FromType = ConstDocumentModuleType.Sales.CASH_SALES_ORDER
        _FromConvertToInfo.ToType = ConstDocumentModuleType.Sales.SALES_RETURN

        If intRevTxnNo <> UNCONFIRM_REVISION_NUMER Then

            If strCSONo.Trim.Equals(STRING_NEW) Then
                Exit Sub
            End If

            Dim info As New clsNewCashSalesOrder.GetTxnCriteria
            info.intRevTxnNo = intRevTxnNo
            info.strCashNo = strCSONo
            info.strType = ConstDocumentModuleType.Sales.SALES_RETURN

            Dim objOp As New clsNewCashSalesOrder(sqlDBOp)
            Dim dsTxnMaster As DataSet

            dsTxnMaster = objOp.GetTransactionMasterConvertToSalesReturn(info)

            ' The master row is only adjusted and shown when the query returns at least one row.
            If Not (dsTxnMaster Is Nothing) AndAlso dsTxnMaster.Tables.Count > 0 AndAlso dsTxnMaster.Tables(0).Rows.Count > 0 Then

                dsTxnMaster.Tables(0).Rows(0)(TableTx.REFERENCE) = String.Empty
                dsTxnMaster.Tables(0).Rows(0)(TableTx.REASON) = m_Reason
                dsTxnMaster.Tables(0).Rows(0)(TableTx.TXN_DATE) = Today
                dsTxnMaster.Tables(0).Rows(0)(TableTx.DUE_DATE) = DBNull.Value

                ' Search-by is set to the cash sales option.
                cmbSearchBy.EditValue = CASH_SALES_ORDER
                PopulateTxnMasterData(dsTxnMaster)

                InitNewTransactionValue()
            End If

            Dim dsTxnDetails As DataSet = objOp.GetTransactionDetailConvertToSalesReturn(info)

            If Not (dsTxnDetails Is Nothing) AndAlso dsTxnDetails.Tables.Count > 0 Then

                Dim bINeedClearDetail As Boolean = True

                If dsTxnDetails.Tables(0).Rows.Count = 0 Then
                    Me.gc.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If

                ' As in the other routines, with only one result table the else branch clears the
                ' flag, so the details are always populated in that case.
                If dsTxnDetails.Tables.Count > 1 AndAlso dsTxnDetails.Tables(1).Rows.Count = 0 Then
                    Me.gcNonInventory.DataSource = Nothing
                Else
                    bINeedClearDetail = False
                End If
                If Not bINeedClearDetail Then
                    GiveNumberToEachMasterRow(dsTxnDetails, m_MaxLineNo)
                    PopulateTxnDetailData(dsTxnDetails)
                End If
            End If
            objOp = Nothing
        End If

    End Sub

End Class
