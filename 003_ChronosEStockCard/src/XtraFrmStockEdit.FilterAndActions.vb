' Connects the stock-edit screen's buttons and filter editors to the loading, saving, printing,
' confirming and voiding routines of the same form class. Filter choices from the combo boxes and
' from the search dialogs become text held in strLCT, strITEM and strSERIAL. A combo box sets an "
' AND column ='value' " fragment, while a search dialog replaces the field with the text it
' returns. Confirm and void first check a privilege or ask the user to agree, then call their
' processing routine and report the result in a message box. The grid columns take the shared
' quantity and cost decimal settings, and clicking a transaction row passes its DataRow to
' GetTxnRow.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Members"
    ''' <summary>
    ''' Transaction data whose first two tables are rolled back by ConfirmData when confirming
    ''' throws, so that handler expects it to hold at least two tables.
    ''' </summary>
    Private dsAllTxn As DataSet
    ''' <summary>
    ''' Location filter: either " AND LctCode ='code' " set from the combo box or the trimmed
    ''' strLocationCode returned by the location dialog; empty when the combo box is blanked.
    ''' </summary>
    Private strLCT As String
    ''' <summary>
    ''' Item filter: either " AND ItemCode ='code' " from the combo box or the trimmed where clause
    ''' returned by the item search dialog.
    ''' </summary>
    Private strITEM As String
    ''' <summary>
    ''' Serial filter: either " AND IMEI ='value' " from the combo box or the trimmed where clause
    ''' returned by the common serial search.
    ''' </summary>
    Private strSERIAL As String

#End Region

#Region "Methods"
    ''' <summary>
    ''' Once data is loaded, ClearText must return True before anything else runs; a False result
    ''' stops the clear and BindItemCode is not called. With no tables loaded it goes straight to
    ''' BindItemCode.
    ''' </summary>
    Private Sub RefreshData(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        If (_dsStockEdit.Tables.Count > 0) Then
            If Not ClearText() Then
                Exit Sub
            End If
        End If
        BindItemCode()
    End Sub

    Private Sub CheckData(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub PrintPrintList(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click
        ' Printing needs loaded data and a grid that can print; each check shows its own message
        ' and stops before InvokeEditReportPrinting is reached.
        If _dsStockEdit.Tables.Count = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not gdStockEdit.IsPrintingAvailable Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '***********************************************************
        '   Print Report
        '***********************************************************
        InvokeEditReportPrinting(gdStockEdit, "TXN_NO.", num_style.text_left, False, False)
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: the STOCK_EDIT_UPD privilege, then a check that the loaded data
    ''' is not stale, then the confirm itself. Each failed step shows a message and returns before
    ''' the later steps run.
    ''' </summary>
    Private Sub ConfirmData(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        Try
            'Check Authorization: Update
            If Not gv_oUserAccess.IsPrivilegesCodeAllowed("STOCK_EDIT_UPD") Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_NO_AUTHOR_CONFIRM, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            '**********************************************************************
            ' Check is data changed after user search
            '**********************************************************************
            Dim strErr As String = ""
            ' strErr is added to the end of the outdated message, so any text the check leaves in
            ' it is shown to the user.
            If IsDataChangedAfterLoad(strErr) = True Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_STOCK_EDIT_TXN_OUTDATE & strErr, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            '*********************************************************************
            'Confirm Process
            '*********************************************************************
            Me.Cursor = Cursors.WaitCursor
            ' The cursor goes back to default in both branches before the message box appears, so
            ' the dialog is never shown under the wait cursor.
            If ProcessConfirmStockEdit() Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' When confirming throws, pending row changes in the first two tables are rejected, so
            ' the in-memory data is left as it was loaded.
            dsAllTxn.Tables(0).RejectChanges()
            dsAllTxn.Tables(1).RejectChanges()
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub SearchRecordFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRFilter.Click
        ' The typed item text is trimmed and escaped, then passed to the item search as its
        ' starting text.
        Dim _ret As SearchItemResult = XtraFrmSearchItem.SearchItemResults(gf_SQLEscape(cboItemCode.Text.ToString.Trim()), True, ItemType.Inventory)
        If _ret.bStatus = True Then
            ' The value is cleared before strITEM is assigned. The EditValueChanged handler
            ' returns at once on Nothing, so the where clause from the dialog is not overwritten,
            ' and the empty combo box shows its NullText.
            cboItemCode.EditValue = Nothing
            strITEM = _ret.strWhereClause.Trim
            ' NullText shows the first chosen code, and adds ",..." when more than one was picked;
            ' codes A1 and B2 display as "A1,...". When no codes are returned, NullText is left as
            ' it was.
            If _ret.arrItemCode.Count = 1 Then
                cboItemCode.Properties.NullText = _ret.arrItemCode(0).ToString
            ElseIf _ret.arrItemCode.Count > 1 Then
                cboItemCode.Properties.NullText = _ret.arrItemCode(0).ToString & ",..."
            End If
        End If
    End Sub

    Private Sub SelectLocation(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLocation.Click

        Dim _dlg As New XtraFrmSearchLocation
        _dlg.StartPosition = FormStartPosition.CenterScreen
        _dlg.MaximumAllowSelect = -1
        _dlg.ShowDialog()
        If _dlg.Canceled = False Then
            cboLctCode.EditValue = Nothing
            strLCT = _dlg.strLocationCode.Trim()
            ' The display text comes from column index 1 of the first returned row, with ",..."
            ' appended when several rows come back; when no dataset is returned the combo box
            ' shows blank.
            If _dlg.ReturnDataset Is Nothing Then
                cboLctCode.Properties.NullText = ""
            ElseIf _dlg.ReturnDataset.Tables(0).Rows.Count > 1 Then
                cboLctCode.Properties.NullText = _dlg.ReturnDataset.Tables(0).Rows(0).Item(1).ToString & ",..."
            ElseIf _dlg.ReturnDataset.Tables(0).Rows.Count = 1 Then
                cboLctCode.Properties.NullText = _dlg.ReturnDataset.Tables(0).Rows(0).Item(1).ToString.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing returns without touching strLCT, so the code that sets EditValue to Nothing keeps a
    ''' dialog-built filter. A blank value clears the filter; any other value gives an escaped
    ''' equality clause, so W01 becomes " AND LctCode ='W01' ".
    ''' </summary>
    Private Sub cboLctCode_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLctCode.EditValueChanged
        If cboLctCode.EditValue Is Nothing Then Return
        If cboLctCode.EditValue.ToString.Trim = String.Empty Then
            strLCT = String.Empty
        End If
        If cboLctCode.EditValue.ToString.Trim <> String.Empty Then
            strLCT = String.Empty
            strLCT = " AND LctCode ='" & gf_SQLEscape(cboLctCode.EditValue.ToString) & "' "
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rules as the location handler: Nothing leaves strSERIAL unchanged, blank
    ''' clears it, and any other value builds an escaped IMEI equality clause.
    ''' </summary>
    Private Sub cboSerialNO_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSerialNO.EditValueChanged
        If cboSerialNO.EditValue Is Nothing Then Return
        If cboSerialNO.EditValue.ToString.Trim = String.Empty Then
            strSERIAL = String.Empty
        End If
        If cboSerialNO.EditValue.ToString.Trim <> String.Empty Then
            strSERIAL = String.Empty
            strSERIAL = " AND IMEI ='" & gf_SQLEscape(cboSerialNO.EditValue.ToString) & "' "
        End If
    End Sub

    ''' <summary>
    ''' The lookup lists are filled again each time focus enters one of these combo boxes.
    ''' </summary>
    Private Sub cboLctCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLctCode.Enter
        PopulateLocationCode()
    End Sub

    Private Sub cboRTxnNO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRTxnNO.Enter
        PopulateRefTxnNO()
    End Sub

    Private Sub cboSerialNO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSerialNO.Enter
        PopulateSerialNO()
    End Sub

    ''' <summary>
    ''' Runs when the typed serial is not in the list. A serial that passes IsValidSerialNo is
    ''' inserted as the first row of the current DataSource table, then the combo box is bound again
    ''' on SerialNO, shows the text, and a search starts at once. The DataSource is expected to be a
    ''' DataTable whose first column holds the serial.
    ''' </summary>
    Private Sub cboSerialNO_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles cboSerialNO.ProcessNewValue
        If Common.IsValidSerialNo(gv_oConnection, cboSerialNO.Text.Trim(), gv_strSerialNoFormat) Then
            Dim dr As DataRow
            Dim dt As New DataTable
            dt = CType(cboSerialNO.Properties.DataSource, DataTable)
            dr = dt.NewRow()
            dr(0) = e.DisplayValue
            dt.Rows.InsertAt(dr, 0)
            dt.Rows.Add()
            cboSerialNO.Properties.DataSource = dt
            cboSerialNO.Properties.DisplayMember = "SerialNO"
            cboSerialNO.Properties.ValueMember = "SerialNO"
            cboSerialNO.Text = e.DisplayValue.ToString()
            SearchData(Me, Nothing)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_INVALID_SERIAL_NO, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rules as the location handler: Nothing leaves strITEM unchanged, blank
    ''' clears it, and any other value gives " AND ItemCode ='value' " with the value escaped.
    ''' </summary>
    Private Sub cboItemCode_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItemCode.EditValueChanged
        If cboItemCode.EditValue Is Nothing Then Return
        If cboItemCode.EditValue.ToString.Trim = String.Empty Then
            strITEM = String.Empty
        End If
        If cboItemCode.EditValue.ToString.Trim <> String.Empty Then
            strITEM = String.Empty
            strITEM = " AND ItemCode ='" & gf_SQLEscape(cboItemCode.EditValue.ToString) & "' "
        End If
    End Sub

    Private Sub cboItemCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItemCode.Enter
        PopulateItemCode()
    End Sub

    Private Sub SearchSerialNO(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSerialNO.Click
        ' Serial numbers are searched as the common search's serial list (SERIAL), and the where
        ' clause returned replaces strSERIAL directly.
        Dim _ret As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults("SERIAL", "Serial No", True)
        ' The value is cleared before strSERIAL is assigned, so the Nothing guard in
        ' cboSerialNO_EditValueChanged keeps the returned clause; NullText then shows the first
        ' code, with ",..." appended when there are several.
        If _ret.bStatus = True Then
            cboSerialNO.EditValue = Nothing
            strSERIAL = _ret.strWhereClause.Trim
            If _ret.arrCode.Count = 1 Then
                cboSerialNO.EditValue = Nothing
                cboSerialNO.Properties.NullText = _ret.arrCode(0).ToString
            ElseIf _ret.arrCode.Count > 1 Then
                cboSerialNO.EditValue = Nothing
                cboSerialNO.Properties.NullText = _ret.arrCode(0).ToString & ",..."
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Formats only the columns that exist in each view. Quantity columns use "n" plus
    ''' gc_byQtyDesimalPlaces, so a setting of 2 gives "n2" and 1234.5 shows as 1,234.50 under a
    ''' culture with those separators.
    ''' </summary>
    Private Sub FormatStockEditForm()
        Dim oView As DevExpress.XtraGrid.Views.Grid.GridView = Me.gvStockEdit
        If Not oView.Columns(mc_strCol_StockEdit_QTY_On_Hand) Is Nothing Then
            With oView.Columns(mc_strCol_StockEdit_QTY_On_Hand)
                oView.Columns(mc_strCol_StockEdit_QTY_On_Hand).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strCol_StockEdit_QTY_On_Hand).DisplayFormat.FormatString = "n" & gc_byQtyDesimalPlaces
            End With
        End If
        If Not oView.Columns(mc_strCol_StockEdit_Qty_Ord) Is Nothing Then
            With oView.Columns(mc_strCol_StockEdit_Qty_Ord)
                oView.Columns(mc_strCol_StockEdit_Qty_Ord).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strCol_StockEdit_Qty_Ord).DisplayFormat.FormatString = "n" & gc_byQtyDesimalPlaces
            End With
        End If

        ' oView is reused for the details grid; its quantity columns use the same quantity decimal
        ' setting as the stock grid.
        oView = Me.gvDetails
        If Not oView.Columns(mc_strTxnStockEdit_Ref_UOM_Qty) Is Nothing Then
            With oView.Columns(mc_strTxnStockEdit_Ref_UOM_Qty)
                oView.Columns(mc_strTxnStockEdit_Ref_UOM_Qty).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strTxnStockEdit_Ref_UOM_Qty).DisplayFormat.FormatString = "n" & gc_byQtyDesimalPlaces
            End With
        End If
        If Not oView.Columns(mc_strTxnStockEdit_Old_Ref_UOM_Qty) Is Nothing Then
            With oView.Columns(mc_strTxnStockEdit_Old_Ref_UOM_Qty)
                oView.Columns(mc_strTxnStockEdit_Old_Ref_UOM_Qty).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strTxnStockEdit_Old_Ref_UOM_Qty).DisplayFormat.FormatString = "n" & gc_byQtyDesimalPlaces
            End With
        End If
        If Not oView.Columns(mc_strTxnStockEdit_Account_Base_Qty) Is Nothing Then
            With oView.Columns(mc_strTxnStockEdit_Account_Base_Qty)
                oView.Columns(mc_strTxnStockEdit_Account_Base_Qty).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strTxnStockEdit_Account_Base_Qty).DisplayFormat.FormatString = "n" & gc_byQtyDesimalPlaces
            End With
        End If
        If Not oView.Columns(mc_strTxnStockEdit_Old_Account_Base_Qty) Is Nothing Then
            With oView.Columns(mc_strTxnStockEdit_Old_Account_Base_Qty)
                oView.Columns(mc_strTxnStockEdit_Old_Account_Base_Qty).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strTxnStockEdit_Old_Account_Base_Qty).DisplayFormat.FormatString = "n" & gc_byQtyDesimalPlaces
            End With
        End If

        ' Cost columns use gc_byCostDesimalPlaces, not the quantity setting, so costs and
        ' quantities can show different precision.
        If Not oView.Columns(mc_strTxnStockEdit_Old_Unit_Cost) Is Nothing Then
            With oView.Columns(mc_strTxnStockEdit_Old_Unit_Cost)
                oView.Columns(mc_strTxnStockEdit_Old_Unit_Cost).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strTxnStockEdit_Old_Unit_Cost).DisplayFormat.FormatString = "n" & gc_byCostDesimalPlaces
            End With
        End If
        If Not oView.Columns(mc_strTxnStockEdit_New_Unit_Cost) Is Nothing Then
            With oView.Columns(mc_strTxnStockEdit_New_Unit_Cost)
                oView.Columns(mc_strTxnStockEdit_New_Unit_Cost).DisplayFormat.FormatType = FormatType.Numeric
                oView.Columns(mc_strTxnStockEdit_New_Unit_Cost).DisplayFormat.FormatString = "n" & gc_byCostDesimalPlaces
            End With
        End If


    End Sub

    ''' <summary>
    ''' lycMain gets the custom-value Tag before ShowForm_LayoutFrom is called, so the routine
    ''' receives the layout control with that Tag already set.
    ''' </summary>
    Private Sub ShowCustomizeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        Me.lycMain.Tag = mc_strCustomValueLayoutControl
        ShowForm_LayoutFrom(lycMain, cmdShowCustForm, "XtraFrmStockEdit")
    End Sub


#Region "Handles HQ Only  for Confirm & Void cycle count"


    ''' <summary>
    ''' A void needs a transaction number in txtTxnNO and a Yes answer to the prompt, whose default
    ''' button is the second one. Any answer other than Yes returns without calling
    ''' ProcessVoidStockEdit.
    ''' </summary>
    Private Sub VoidData(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        Try

            'Check empty cycle count no
            If txtTxnNO.Text = "" Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_TXN_NO_IS_EMPTY, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            'confirm user wish to void
            If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0064, My.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Return
            End If

            Me.Cursor = Cursors.WaitCursor
            ' As in ConfirmData, the cursor is reset in each branch and in the Catch before any
            ' message box is shown.
            If ProcessVoidStockEdit() Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0065, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information) 'success voided
            Else
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0066, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) 'cannot void
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' Handles mouse-down on gcSETxn. The hit test on gvSETxn passes only data rows, whose handles
    ''' are zero or more, so clicks on group rows, headers or empty space never reach GetTxnRow.
    ''' </summary>
    Private Sub gdStockEdit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcSETxn.MouseDown
        Dim hInfo As GridHitInfo = gvSETxn.CalcHitInfo(e.X, e.Y)
        If hInfo.RowHandle >= 0 Then
            Dim rVw As DataRow = Nothing
            rVw = gvSETxn.GetDataRow(hInfo.RowHandle)
            If Not (rVw Is Nothing) Then

                GetTxnRow(rVw)

            End If
        End If
    End Sub

#End Region
End Class
