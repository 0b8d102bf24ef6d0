' Handles the stock-retrieve screen's events: the additional-info dialog, screen setup, clearing,
' closing, advanced search and item selection. The additional-info dataset and txn task are kept
' in form fields, handed to the dialog, and read back from it once it closes. Search criteria live
' in m_AdvanceSearchCriteria, which both the advanced search dialog and the item lookup rewrite
' before SearchStock runs. InitScreen clears the screen and builds the runtime customize controls
' before saved layouts are applied.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraPivotGrid
Imports System.Text
Imports DevExpress.Xpo
Imports DevExpress.Data

Partial Public Class XtraFrmRetrieve
  Inherits DevExpress.XtraEditors.XtraForm
  'Form Variable
  Dim _AdditionalDataTable As DataSet
  ''' <summary>
  ''' Current txn task; passed to the add-info dialog and replaced by the dialog's value after it
  ''' closes.
  ''' </summary>
  Dim _TxnTask As String
  ''' <summary>
  ''' Passed to the add-info dialog as its LayoutControlChangesList; this file never changes it.
  ''' </summary>
  Dim _LayoutControlChanges As Hashtable

#Region " Windows Form Designer generated code "
#End Region


#Region "Custom Code"
  ''' <summary>
  ''' Before the dialog opens, fills in a description for one txn-task filter row; after it closes,
  ''' fills in a code for one row whose code is still empty.
  ''' </summary>
  Private Sub cmdAddInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddInfo.Click
    Me.Cursor = Windows.Forms.Cursors.WaitCursor
    Dim dr() As DataRow
    Dim myXtraRetrieveAddInfo As New XtraFrmRetrieveAddInfo
    myXtraRetrieveAddInfo.StartPosition = FormStartPosition.CenterScreen
    myXtraRetrieveAddInfo.Size = AppSettings.Current.ChildFormSize
    myXtraRetrieveAddInfo.LayoutControlChangesList = _LayoutControlChanges

    ' Both branches give the dialog the same mode, dataset and txn task; the description lookup
    ' runs only when the first table has rows.
    If _AdditionalDataTable.Tables.Count > 0 AndAlso _AdditionalDataTable.Tables(0).Rows.Count > 0 Then
      ' Only the first non-deleted row whose code maps to a non-blank description is updated,
      ' because the loop exits there.
      Dim objFilters() As DataRow = _AdditionalDataTable.Tables(0).Select("TYPE_ID = " + TypeID.TXNTASK)
      If objFilters.Length > 0 Then
        For Each objFilter As DataRow In objFilters
          ' Deleted rows are skipped because reading their items throws.
          If objFilter.RowState <> DataRowState.Deleted Then
            Dim strFilterDesc As String = String.Empty
            strFilterDesc = GetTxnTaskDescFromCode(AppSettings.Current.DatabaseSetting, AppSettings.Current.StoreID, CStr(objFilter.Item("FILTER_CODE").ToString))
            If strFilterDesc.Trim <> String.Empty Then
              objFilter.Item("FILTER_DESC") = strFilterDesc
              Exit For
            End If
          End If
        Next
      End If
      objFilters = Nothing
      myXtraRetrieveAddInfo.TableMode = TxnTask.RETRIEVENEW
      myXtraRetrieveAddInfo.AdditionalDataset = _AdditionalDataTable
      myXtraRetrieveAddInfo.TxnTask = _TxnTask
    Else
      myXtraRetrieveAddInfo.AdditionalDataset = _AdditionalDataTable
      myXtraRetrieveAddInfo.TableMode = TxnTask.RETRIEVENEW
      myXtraRetrieveAddInfo.TxnTask = _TxnTask
    End If

    myXtraRetrieveAddInfo.WindowState = FormWindowState.Normal
    ' Blocks until the user closes the dialog, which may edit the shared dataset.
    myXtraRetrieveAddInfo.ShowDialog()
    myXtraRetrieveAddInfo.Dispose()

    ' Matches rows whose FILTER_CODE is an empty string; rows where it is DBNull do not match this
    ' comparison.
    dr = _AdditionalDataTable.Tables(0).Select("FILTER_CODE = '" + String.Empty + "'")
    If dr.Length > 0 Then
      For Each row As DataRow In dr
        If row.RowState <> DataRowState.Deleted Then
          Dim strFilterCode As String = String.Empty
          strFilterCode = GetTxnTaskCodeFromDesc(AppSettings.Current.DatabaseSetting, AppSettings.Current.StoreID, CStr(row.Item("FILTER_DESC").ToString), True)
          If strFilterCode.Trim <> String.Empty Then
            row.Item("FILTER_CODE") = strFilterCode
          End If
          ' The exit sits outside the non-blank check, so only the first non-deleted match is
          ' tried, even if its description resolves to no code.
          Exit For
        End If
      Next
    End If
    ' The dataset is taken back from the dialog, then the compulsory-field colors are redrawn from
    ' it and the multiple-criteria grid is enabled.
    _AdditionalDataTable = myXtraRetrieveAddInfo.AdditionalDataset
    OperationCommon.CheckAndDrawCompulsaryFieldColor(_AdditionalDataTable, LayoutControlOUTCustom)
    SetGridMultipleCriteriaAvailable(True)
    _TxnTask = myXtraRetrieveAddInfo.TxnTask

    'Clean the control
    dr = Nothing
    myXtraRetrieveAddInfo.Dispose()
    myXtraRetrieveAddInfo = Nothing
    Me.Cursor = Windows.Forms.Cursors.Default
  End Sub

#Region "Initialize Screen"
  ''' <summary>
  ''' Skins and clears the form, loads inventory items into the lookup, creates the runtime
  ''' controls, then applies the saved layouts for this user and store.
  ''' </summary>
  Public Sub InitScreen()
    Dim blnIsVisibleAddInfoControl As Boolean
    Dim blnIsSearchInfoControl As Boolean
    Dim clsLocalization As clsChronosLocalization
    Dim clsLocalizationNoLayout As clsChronosLocalization
    ApplyDefaultSkin(Me)
    setActiveBackColor(Me)
    ApplyDefaultSkinGridView(GridViewStockResult, GridControlStock, False, False)
    ' The customization tooltips are set only when the language setting is not zh-CHS.
    If Not My.Settings.language = "zh-CHS" Then
      btnCustomizeSearchInfo.ToolTip = My.Resources.String_COM_Customization_Layout_ToolTip
      btnCustomizeSearchInfo.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
      btnCustomizeAddInfo.ToolTip = My.Resources.String_COM_Customization_Layout_ToolTip
      btnCustomizeAddInfo.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
    End If
    ClearScreen()
    ClearMultiScanControl()
    LookupCommon.LookupItem(AppSettings.Current.DatabaseSetting, 1, AppSettings.Current.StoreID, ItemLookupEdit, ItemType.Inventory)
    DisplayShortCutMsg()
    InitialPictureBox()
    CreateRuntimeCustomizeControl()
    CreateRuntimeCustomizeControlForAdvancedSearch()
    blnIsVisibleAddInfoControl = AppSettings.Current.UpgdLayoutControl(LayoutControlOUTCustom, "OUTRetrieve", AppSettings.Current.DbWithSchema.UserID, AppSettings.Current.StoreID)
    blnIsSearchInfoControl = AppSettings.Current.UpgdLayoutControl(LayoutControlOUTSearchInfo, "OUTRetrieveSearchInfo", AppSettings.Current.DbWithSchema.UserID, AppSettings.Current.StoreID)
    AppSettings.Current.SetFormativeLayout(GridViewStockResult, "OUTRetrieveGrid", AppSettings.Current.DbWithSchema.UserID, AppSettings.Current.StoreID)
    ' Localizes with the layout flag only when both layout upgrades returned True; otherwise
    ' UpgOUTPad is reset and the non-layout localization runs.
    If blnIsVisibleAddInfoControl AndAlso blnIsSearchInfoControl <> False Then
      clsLocalization = New clsChronosLocalization(Me, True)
      clsLocalization.Localize()
    Else
      If My.Settings.UpgOUTPad Then
        My.Settings.UpgOUTPad = False
      End If
      clsLocalizationNoLayout = New clsChronosLocalization(Me, False)
      clsLocalizationNoLayout.Localize()
    End If
    'If is premium features, enable the add info
    If AppSettings.Current.CheckUserIsEntitledToPremiumFeatures(AppSettings.Current.DbWithSchema) Then
      ' Both layout customize buttons are enabled only for users entitled to premium features.
      btnCustomizeAddInfo.Enabled = True
      btnCustomizeSearchInfo.Enabled = True
    Else
      btnCustomizeAddInfo.Enabled = False
      btnCustomizeSearchInfo.Enabled = False
    End If
    ' Padding upgrade runs last, after layout and localization.
    clsUpgradePadding.UpgradePad(Me, AppSettings.Current.EPadConn)
  End Sub
#End Region

  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    ' Closing goes through the main form's tab close handler, which receives this form.
    AppSettings.Current.EstockcardForm.XtraTabControlMain_CloseButtonClick(Me, e)
  End Sub

  Private Sub cmdAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgain.Click
    ClearScreen()
    ClearMultiScanControl()
    ' After clearing, the queued keystrokes move focus to the next control and its caret to the
    ' start.
    SendKeys.Send("{TAB}")
    SendKeys.Send("{HOME}")
  End Sub

#Region "Search Option related"
  ''' <summary>
  ''' Searching information function.
  ''' </summary>
  Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
    Dim objResult As AdvancedSearchResult

    'call search
    m_AdvanceSearchCriteria = XtraFrmAdvancedSearch.PerformAdvancedSearch(m_AdvanceSearchCriteria)
    ' Both names refer to the same criteria object.
    objResult = m_AdvanceSearchCriteria

    ' A cancelled search changes nothing on the screen.
    If objResult.m_SearchOK Then
      Me.lblSearchInfo.Text = String.Empty
      If objResult.m_strItemCodeFilter.ToString.Trim <> String.Empty Then
        ' The label is built in order: item, then location, then stock table; the serial number is
        ' not added to it.
        Me.lblSearchInfo.Text = My.Resources.String_FrmRetrieve_lblSearchInfo_search_item_Text & "" & objResult.m_strDisplayItemCodeFilter.ToString & ""
      End If
      If objResult.m_strLocationCodeFilter.ToString.Trim <> String.Empty Then
        Me.lblSearchInfo.Text = Me.lblSearchInfo.Text & My.Resources.String_XtraFrmSearchLocation_Text & "" & objResult.m_strDisplayLocationCodeFilter.ToString & ""
        ' The location and serial editors are found by name and may be absent, so each is
        ' null-checked; single quotes are removed from the display values before they are shown.
        If LayoutControlOUTSearchInfo.GetControlByName("txtLocationCode") IsNot Nothing Then
          CType(LayoutControlOUTSearchInfo.GetControlByName("txtLocationCode"), DevExpress.XtraEditors.ButtonEdit).EditValue = objResult.m_strDisplayLocationCodeFilter.ToString.Replace("'", "")
        End If
      End If
      If objResult.m_strSerialNoFilter.ToString.Trim <> String.Empty Then
        If LayoutControlOUTSearchInfo.GetControlByName("txtSerialNo") IsNot Nothing Then
          CType(LayoutControlOUTSearchInfo.GetControlByName("txtSerialNo"), DevExpress.XtraEditors.TextEdit).EditValue = objResult.m_strDisplaySerialNoFilter.ToString.Replace("'", "")
        End If
      End If
      If objResult.m_strStockTableFilter.ToString.Trim <> String.Empty Then
        Me.lblSearchInfo.Text = Me.lblSearchInfo.Text & My.Resources.String_FrmRetrieve_lblSearchInfo_search_stock_Text & "" & objResult.m_strDisplayStockTableFilter.ToString
      End If
      ' Setting the lookup to Nothing raises its EditValueChanged handler when it held a value,
      ' which empties lblSearchInfo and calls ItemLookup_Leave before SearchStock(True) runs.
      SetGridMultipleCriteriaAvailable(False)
      Me.ItemLookupEdit.EditValue = Nothing
      SearchStock(True)
    End If
  End Sub
#End Region

#Region "Item Search"
  ''' <summary>
  ''' A non-blank selection replaces the criteria's item filter with an SQL fragment on
  ''' t0.item_code, with its quotes escaped through EscapeSqlQuote; a blank one calls
  ''' ItemLookup_Leave.
  ''' </summary>
  Private Sub ItemLookupEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemLookupEdit.EditValueChanged
    Me.lblSearchInfo.Text = String.Empty
    If (Me.ItemLookupEdit.EditValue IsNot Nothing) AndAlso Me.ItemLookupEdit.EditValue.ToString.Trim <> String.Empty Then
      Me.lblSearchInfo.Text = My.Resources.String_FrmRetrieve_lblSearchInfo_search_item_Text & "" & Me.ItemLookupEdit.EditValue.ToString & ""
      If m_AdvanceSearchCriteria IsNot Nothing Then
        If Me.ItemLookupEdit.EditValue.ToString.Trim <> String.Empty Then
          m_AdvanceSearchCriteria.m_strItemCodeFilter = New System.Text.StringBuilder
          m_AdvanceSearchCriteria.m_strDisplayItemCodeFilter = New System.Text.StringBuilder
          m_AdvanceSearchCriteria.m_strItemCodeFilter.Append(" AND t0.item_code = '" & AppSettings.Current.EscapeSqlQuote(Me.ItemLookupEdit.EditValue.ToString) & "'")
          m_AdvanceSearchCriteria.m_strDisplayItemCodeFilter.Append(Me.ItemLookupEdit.EditValue.ToString)
        End If
      End If
    Else
      If m_AdvanceSearchCriteria IsNot Nothing Then
        ' The builders are reset only when the item filter is already empty, so an item filter set
        ' by advanced search survives clearing the lookup.
        If m_AdvanceSearchCriteria.m_strItemCodeFilter.ToString = String.Empty Then
          m_AdvanceSearchCriteria.m_strItemCodeFilter = New System.Text.StringBuilder
          m_AdvanceSearchCriteria.m_strDisplayItemCodeFilter = New System.Text.StringBuilder
        End If
        ItemLookup_Leave()
      End If
    End If
    ' The picture reloads only when a previous non-blank value changes to a new non-null one: old
    ' "A" to new "B" loads B, while Nothing to "B" loads nothing here.
    If Me.ItemLookupEdit.OldEditValue IsNot Nothing AndAlso Me.ItemLookupEdit.OldEditValue.ToString.Trim <> String.Empty Then
      If Me.ItemLookupEdit.EditValue IsNot Nothing AndAlso Not Me.ItemLookupEdit.OldEditValue.Equals(Me.ItemLookupEdit.EditValue) Then
        OperationCommon.LoadPictureIntoBox(Me.PicItem, Me.ItemLookupEdit.EditValue.ToString, AppSettings.Current.StoreID, AppSettings.Current.DatabaseSetting, "")
      End If
    End If

  End Sub



#End Region

#End Region


End Class
