' This partial form class controls the stock edit screen's filter combos, search, save and reset
' state. When a location code or transaction number is typed into its combo, the value is checked
' and looked up, and the row found is placed at the top of the combo's table. The advanced search
' dialog supplies the filter strings before SearchStock runs. PerformFindNSave saves, and reloads
' the transaction list only when the status box is empty. ResetStockEdit replaces the helper
' object and the filters, then clears, disables and refilters the controls in that order.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Chronos.StockBase
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Chronos.LocalStockDB
Imports Chronos.UserAccount

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Supplies the validation and lookup calls used by the combo handlers; ResetStockEdit replaces
    ''' it with a new instance.
    ''' </summary>
    Private m_StockEditTools As New clsStockEdit
    ''' <summary>
    ''' Emptied by ResetControls together with the grid.
    ''' </summary>
    Private m_StockItemList As New ArrayList
    ''' <summary>
    ''' Filter strings, written only from a successful advanced search and emptied by
    ''' ResetStockEdit.
    ''' </summary>
    Private m_strLocationCodeFilter As String = String.Empty
    Private m_strItemCodeFilter As String = String.Empty
    Private m_strSerialNoFilter As String = String.Empty
    Private m_strStockTableFilter As String = String.Empty
    ''' <summary>
    ''' Passed into the advanced search dialog on each click and replaced by the result it returns.
    ''' </summary>
    Private m_AdvancedSearch As AdvancedSearchResult


    ''' ----------------------------------------------
    ''' <summary>
    ''' cboLctCode_ProcessNewValue
    ''' Event procedure to handling creating new value by key-in
    ''' </summary>
    ''' <param name="sender"></param> 
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------
    Private Sub cboLctCode_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles cboLctCode.ProcessNewValue

        Dim drLRow As DataRow
        Dim dsC As New DataSet
        Dim dtC As New DataTable

        ' Nothing is added unless the trimmed text passes IsValidLocationCode.
        If IsValidLocationCode(gc_strAppPath, cboLctCode.Text.Trim, True) Then
            dtC = CType(cboLctCode.Properties.DataSource, DataTable)
            ' Only the first row of the first returned table is read.
            dsC = m_StockEditTools.Get_Location(gc_strAppPath, gc_strAppID, 500, cboLctCode.Text.Trim)
            drLRow = dtC.NewRow()

            ' Copies the first four columns as strings by position, so the combo's data table must
            ' have at least four columns in the same order as the lookup result.
            drLRow(0) = dsC.Tables(0).Rows(0).Item(0).ToString
            drLRow(1) = dsC.Tables(0).Rows(0).Item(1).ToString
            drLRow(2) = dsC.Tables(0).Rows(0).Item(2).ToString
            drLRow(3) = dsC.Tables(0).Rows(0).Item(3).ToString
            ' Inserting at index 0 puts the typed code at the top of the list, ahead of the
            ' existing rows.
            dtC.Rows.InsertAt(drLRow, 0)
            dtC.Rows.Add() 'Create empty row for clear filter
            cboLctCode.Properties.DataSource = dtC

            cboLctCode.Properties.DisplayMember = C_LOCATION_CODE
            cboLctCode.Properties.ValueMember = C_LOCATION_CODE
            ' EditValue is set to the typed text so it matches the value member of the row just
            ' inserted.
            cboLctCode.EditValue = cboLctCode.Text


            ' Runs the location combo's Validated handler directly, passing Nothing as the event
            ' arguments.
            cboLctCode_Validated(Me, Nothing)
        End If

    End Sub


    ''' ----------------------------------------------
    ''' <summary>
    ''' cboRTxnNO_ProcessNewValue
    ''' Event procedure to handling creating new value by key-in
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------
    Private Sub cboRTxnNO_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles cboRTxnNO.ProcessNewValue
        Dim drLRow As DataRow
        Dim dsC As New DataSet
        Dim dtC As New DataTable

        ' Accepts a typed transaction number only when IsValidTxnNO confirms it for the current
        ' application ID.
        If m_StockEditTools.IsValidTxnNO(gc_strAppPath, cboRTxnNO.Text.Trim, gc_strAppID) Then
            dtC = CType(cboRTxnNO.Properties.DataSource, DataTable)
            dsC = m_StockEditTools.Get_StockEditNo(gc_strAppPath, gc_strAppID, Chronos.Stock.None, cboRTxnNO.Text.Trim)

            drLRow = dtC.NewRow()
            ' Copies three columns by position, so the combo table needs at least three columns in
            ' the lookup's order.
            drLRow(0) = dsC.Tables(0).Rows(0).Item(0).ToString
            drLRow(1) = dsC.Tables(0).Rows(0).Item(1).ToString
            drLRow(2) = dsC.Tables(0).Rows(0).Item(2).ToString
            dtC.Rows.InsertAt(drLRow, 0)
            dtC.Rows.Add() 'Create empty row for clear filter
            cboRTxnNO.Properties.DataSource = dtC
            cboRTxnNO.Properties.DisplayMember = C_SE_TXN_NO
            cboRTxnNO.Properties.ValueMember = C_SE_TXN_NO

            cboRTxnNO.EditValue = cboRTxnNO.Text

            ' Calls the location combo's Validated handler, not one for the transaction number
            ' combo.
            cboLctCode_Validated(Me, Nothing)
        End If

    End Sub


    ''' <--------------------------------------------------->
    ''' <summary>
    ''' cmdAdvanceSearch_Click
    ''' Advanced Search 
    ''' </summary>
    ''' <remarks></remarks>
    ''' <CreatedDate> 20100302 </CreatedDate>
    ''' <--------------------------------------------------->
    Private Sub cmdAdvanceSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdvanceSearch.Click
        ' When m_SearchOK is false, no filter changes and no search runs.
        m_AdvancedSearch = XtraFrmAdvancedSearch.PerformAdvancedSearch(m_AdvancedSearch)
        If m_AdvancedSearch.m_SearchOK Then
            ' A filter is replaced only when the dialog's trimmed value is non-blank, so a blank
            ' field keeps the earlier filter; an item code filter of A1 followed by a search with
            ' a blank item code still filters on A1.
            If m_AdvancedSearch.m_strItemCodeFilter.ToString.Trim <> String.Empty Then
                m_strItemCodeFilter = String.Empty
                m_strItemCodeFilter = m_AdvancedSearch.m_strItemCodeFilter.ToString.Trim
            End If

            If m_AdvancedSearch.m_strLocationCodeFilter.ToString.Trim <> String.Empty Then
                m_strLocationCodeFilter = String.Empty
                m_strLocationCodeFilter = m_AdvancedSearch.m_strLocationCodeFilter.ToString.Trim
            End If

            If m_AdvancedSearch.m_strSerialNoFilter.ToString.Trim <> String.Empty Then
                m_strSerialNoFilter = String.Empty

                m_strSerialNoFilter = m_AdvancedSearch.m_strSerialNoFilter.ToString.Trim
            End If

            If m_AdvancedSearch.m_strStockTableFilter.ToString.Trim <> String.Empty Then
                m_strStockTableFilter = String.Empty
                m_strStockTableFilter = m_AdvancedSearch.m_strStockTableFilter.ToString.Trim
            End If
            ' Searches with every filter as it now stands, including ones kept from earlier
            ' searches.
            SearchStock()
        End If

    End Sub

    ''' ----------------------------------------------
    ''' <summary>
    ''' Perform Find
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' -----------------------------------------------
    Private Function PerformFindNSave() As Boolean

        Dim isSuccess As Boolean

        Try
            ' The cursor is put back to default before each message box on every path.
            Me.Cursor = Cursors.WaitCursor
            isSuccess = True
            ' Non-empty status text clears isSuccess, which only stops the reload after saving;
            ' the save itself still runs.
            If txtStatus.Text <> "" Then
                isSuccess = False
            End If

            ' On a successful save with an empty status, the transaction list is reloaded, the
            ' first row is focused if there is one, and the activity history is recorded for the
            ' current user. The success message is shown in both cases.
            If SaveStockEdit() Then
                If isSuccess Then
                    GetStockEditTxn()
                    If gvSETxn.RowCount > 0 Then
                        gvSETxn.FocusedRowHandle = 0
                    End If
                    ActivityHistory(gvSETxn, gC_ID_SE_TXN, gc_CurrentUser.UserID, gc_strAppID)
                End If
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A save reported as failed returns False after the failure message.
                PerformFindNSave = False
                Exit Function
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An exception from the save or the reload returns False after its message is shown.
            PerformFindNSave = False
            Exit Function
        End Try

        ' False is returned when an exception is thrown or when SaveStockEdit reports the save as
        ' failed, after the failure message.
        PerformFindNSave = True
    End Function

    ''' <summary>
    ''' Clears the helper object, the filters and the advanced search state, then resets the form.
    ''' </summary>
    Private Sub ResetStockEdit()


        m_StockEditTools = Nothing
        m_StockEditTools = New clsStockEdit

        m_strLocationCodeFilter = String.Empty
        m_strStockTableFilter = String.Empty
        m_strItemCodeFilter = String.Empty
        m_strSerialNoFilter = String.Empty
        m_AdvancedSearch = Nothing
        ' A new empty result is created so the next advanced search has one to pass in.
        m_AdvancedSearch = New AdvancedSearchResult

        ' ClearBodyFilters runs last and finishes by focusing the serial number combo, so focus
        ' ends there after a reset.
        ResetControls()
        DisableControls()
        ClearBodyFilters()

    End Sub

    ''' <summary>
    ''' Leaves cmdConfirm and cmdVoid alone, although DisableControls turns them off.
    ''' </summary>
    Private Sub EnableControls()
        cmdSave.Enabled = True
        txtRemark.Enabled = True
        TextEdit1.Enabled = True
        TextEdit2.Enabled = True
        TextEdit3.Enabled = True
        TextEdit4.Enabled = True
        TextEdit5.Enabled = True
        TextEdit6.Enabled = True
        TextEdit7.Enabled = True
        TextEdit8.Enabled = True
        SpinEdit1.Enabled = True
        SpinEdit2.Enabled = True
        SpinEdit3.Enabled = True
        SpinEdit4.Enabled = True
        DateEdit1.Enabled = True
        DateEdit2.Enabled = True
        MemoEdit1.Enabled = True

    End Sub

    ''' <summary>
    ''' Disables the save, confirm and void buttons and every detail editor, so nothing can be
    ''' edited until EnableControls runs.
    ''' </summary>
    Private Sub DisableControls()
        'Button 
        cmdConfirm.Enabled = False
        cmdSave.Enabled = False
        cmdVoid.Enabled = False
        txtRemark.Enabled = False
        TextEdit1.Enabled = False
        TextEdit2.Enabled = False
        TextEdit3.Enabled = False
        TextEdit4.Enabled = False
        TextEdit5.Enabled = False
        TextEdit6.Enabled = False
        TextEdit7.Enabled = False
        TextEdit8.Enabled = False
        SpinEdit1.Enabled = False
        SpinEdit2.Enabled = False
        SpinEdit3.Enabled = False
        SpinEdit4.Enabled = False
        DateEdit1.Enabled = False
        DateEdit2.Enabled = False
        MemoEdit1.Enabled = False
    End Sub

    ''' ----------------------------------------------
    ''' <summary>
    ''' Reset Controls on the Form
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------
    Private Sub ResetControls()

        ' Clears the item list as well as the editors, and unbinds the grid so it shows no rows.
        m_StockItemList.Clear()
        txtTxnNO.Text = ""
        txtStatus.Text = ""
        txtRemark.Text = ""
        TextEdit1.Text = ""
        TextEdit2.Text = ""
        TextEdit3.Text = ""
        TextEdit4.Text = ""
        TextEdit5.Text = ""
        TextEdit6.Text = ""
        TextEdit7.Text = ""
        TextEdit8.Text = ""
        ' The spin and date editors are cleared through Text rather than EditValue.
        SpinEdit1.Text = ""
        SpinEdit2.Text = ""
        SpinEdit3.Text = ""
        SpinEdit4.Text = ""
        DateEdit1.Text = ""
        DateEdit2.Text = ""
        MemoEdit1.Text = ""
        gdStockEdit.DataSource = Nothing
        gdStockEdit.Refresh()

    End Sub

    ''' ----------------------------------------------
    ''' <summary>
    ''' Reset Filter
    ''' </summary>
    ''' <remarks></remarks>
    ''' ----------------------------------------------
    Private Sub ClearBodyFilters()

        ' Nothing leaves the date range unset instead of setting any date.
        dtFrom.EditValue = Nothing
        dtTo.EditValue = Nothing
        cboRTxnNO.Text = ""
        cboRTxnNO.EditValue = ""
        ' The item code combo's EditValue is set to Nothing, then to an empty string, and its Text
        ' is cleared.
        cboItemCode.EditValue = Nothing
        cboItemCode.EditValue = String.Empty
        cboItemCode.Text = ""
        cboLctCode.Text = ""
        cboSerialNO.Text = ""
        cboSerialNO.Focus()

    End Sub

End Class
