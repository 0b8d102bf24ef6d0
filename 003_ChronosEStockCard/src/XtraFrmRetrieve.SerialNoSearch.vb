' Drives the stock search on the retrieve form from item codes, item pickers and scanned serial
' numbers, and prints the resulting stock grid. Key handlers respond to Enter by calling
' SearchStock, directly for the item box or through PerformsSerialNumberSearch for the serial box.
' Both the item picker and the serial search write their filters into the shared
' d_AdvancedSearchResult and set its m_SearchOK flag before SearchStock reads it. The ds and
' DsInField fields cache the OUT and IN custom field lookups so SetCustomFieldValues queries the
' database only when a cache is empty or lacks its table.
#Region "Imports Libraries"
Option Strict Off
Imports DevExpress.XtraReports.UI

Imports cDataBinding

Imports clsObjectElement
Imports clsHelper
Imports clsGlobal
Imports clsSystem
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Imports clsWinUILib
Imports DevExpress.XtraEditors.Controls

Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Threading
Imports DevExpress.XtraEditors
Imports System.Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

#End Region
Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Local Variables"
    ''' <summary>
    ''' Cached OUT custom field lookup, reloaded by SetCustomFieldValues only when it is Nothing,
    ''' has no tables or lacks the expected table.
    ''' </summary>
    Private ds As DataSet
	''' <summary>
	''' Shared search state: the item and serial filters (query and display forms) plus m_SearchOK,
	''' filled by the picker and serial search and consumed by SearchStock.
	''' </summary>
	Private d_AdvancedSearchResult As AdvancedSearchResult
    ''' <summary>
    ''' Cached IN custom field lookup, refreshed under the same conditions as ds.
    ''' </summary>
    Private DsInField As DataSet

#End Region

#Region "Events - Other"
	Private Sub cmdPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click
		' Printing is skipped when the result grid has no rows, so an empty search never produces
		' a report.
		If GridViewStockResult.RowCount > 0 Then
			PrintGridList(GridControlStock, gc_PERSTR_RECDATE, cMsg.V1, False, False)
		End If
	End Sub
#End Region

#Region "Events - Searching"

	''' <summary>
	''' Monitor keypress event - "Enter"
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
    Private Sub ItemLookupEdit_KeyPress(ByVal sender As Object, _
                    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemLookupEdit.KeyPress
        ' Enter in the item box enables the search button before focusing it, so focus can land
        ' there even if it was disabled, then runs SearchStock with True.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdSearch.Enabled = True
            cmdSearch.Focus()
            SearchStock(True)
        End If
    End Sub

	''' <summary>
	''' Opens the inventory item picker, seeded with the current item text or with an empty string
	''' when the box is empty, and copies the first picked code back into the box.
	''' </summary>
	Private Sub cmdSearchItemCode_Click1()
		If ItemLookupEdit.EditValue Is Nothing OrElse ItemLookupEdit.EditValue.ToString = String.Empty Then
			Dim ItemList As SearchItemResult = XtraFrmSearchItem.SearchItemResults(String.Empty, True, ItemType.Inventory)
			If ItemList.bStatus Then
				Dim itemDefault As String = String.Empty
				' When the picker reports success but returns no codes, the box receives the empty
				' default instead of keeping its old value.
				If ItemList.arrItemCode.Count > 0 Then itemDefault = ItemList.arrItemCode(0).ToString
				ItemLookupEdit.EditValue = itemDefault
				ItemLookupEdit.Text = itemDefault
			End If
			ItemList = Nothing
		Else
			Dim ItemList As SearchItemResult = XtraFrmSearchItem.SearchItemResults(ItemLookupEdit.EditValue.ToString, True, ItemType.Inventory)
			If ItemList.bStatus Then
				Dim itemDefault As String = String.Empty
				If ItemList.arrItemCode.Count > 0 Then itemDefault = ItemList.arrItemCode(0).ToString
				ItemLookupEdit.EditValue = itemDefault
				ItemLookupEdit.Text = itemDefault
			End If
			ItemList = Nothing
		End If

		' Final check after either branch: a value that is Nothing or fails ItemExist is cleared,
		' so the box ends up holding a known item or nothing.
		If ItemLookupEdit.EditValue Is Nothing OrElse Not ItemExist(ItemLookupEdit.EditValue.ToString()) Then
			ItemLookupEdit.EditValue = Nothing
			ItemLookupEdit.Text = String.Empty
		End If
	End Sub

	''' <summary>
	''' Builds a multi-item filter from the picker rather than a single code. The first branch opens
	''' the picker empty, and the second seeds it with the previous display filter so the user can
	''' refine it.
	''' </summary>
	Private Sub ButtonEditCategory_ButtonClick()
		If d_AdvancedSearchResult Is Nothing OrElse d_AdvancedSearchResult.m_strDisplayItemCodeFilter.ToString.Trim = String.Empty Then
			Dim ItemList As SearchItemResult = XtraFrmSearchItem.SearchItemResults(String.Empty, True, ItemType.Inventory)

			If ItemList.bStatus Then
				' Both builders are replaced only when items were picked, so a successful pick
				' with no items leaves the earlier filter in place.
				If ItemList.arrItemCode.Count > 0 Then
					d_AdvancedSearchResult.m_strItemCodeFilter = New StringBuilder
					d_AdvancedSearchResult.m_strDisplayItemCodeFilter = New StringBuilder

					d_AdvancedSearchResult.m_strItemCodeFilter.Append(ItemList.strWhereClause)
					d_AdvancedSearchResult.m_strDisplayItemCodeFilter.Append(ItemList.strItemDisplay)
				End If

				' The label shows the display filter only when a query filter exists. The item box
				' is then cleared so the single-item value does not compete with the multi-item
				' filter, and m_SearchOK is set even when nothing was picked.
				If d_AdvancedSearchResult.m_strItemCodeFilter.ToString.Trim <> String.Empty Then
					lblSearchInfo.Text = My.Resources.String_FrmRetrieve_lblSearchInfo_search_item_Text & cGeneral.V1 & d_AdvancedSearchResult.m_strDisplayItemCodeFilter.ToString & cGeneral.V2
				End If
				ItemLookupEdit.EditValue = Nothing
				d_AdvancedSearchResult.m_SearchOK = True
			End If
			ItemList = Nothing
		Else
			Dim ItemList As SearchItemResult = XtraFrmSearchItem.SearchItemResults(d_AdvancedSearchResult.m_strDisplayItemCodeFilter.ToString.Trim, True, ItemType.Inventory)

			If ItemList.bStatus Then
				Dim itemDefault As String = String.Empty
				If ItemList.arrItemCode.Count > 0 Then
					d_AdvancedSearchResult.m_strItemCodeFilter = New StringBuilder
					d_AdvancedSearchResult.m_strDisplayItemCodeFilter = New StringBuilder

					d_AdvancedSearchResult.m_strItemCodeFilter.Append(ItemList.strWhereClause)
					d_AdvancedSearchResult.m_strDisplayItemCodeFilter.Append(ItemList.strItemDisplay)
				End If

				If d_AdvancedSearchResult.m_strItemCodeFilter.ToString.Trim <> String.Empty Then
					' Same label as the first branch but wrapped with cGeneral.V3 and cGeneral.V4
					' instead of V1 and V2.
					lblSearchInfo.Text = My.Resources.String_FrmRetrieve_lblSearchInfo_search_item_Text & cGeneral.V3 & d_AdvancedSearchResult.m_strDisplayItemCodeFilter.ToString & cGeneral.V4
				End If
				ItemLookupEdit.EditValue = Nothing
				d_AdvancedSearchResult.m_SearchOK = True
			End If
			ItemList = Nothing
		End If
	End Sub

	''' <summary>
	''' Check whether the serial no is valid for retrieving
	''' </summary>
	''' <param name="serialNo"></param>
	''' <remarks></remarks>
	Private Function IsValidSerialNoForRetrieve(ByVal serialNo As String) As Boolean
		' Blank or whitespace-only input is rejected before any database lookup. Any other text is
		' valid only if Common.IsValidSerialNo accepts it against the current connections.
		If serialNo.Trim = String.Empty Then
			Return False
		End If

		If serialNo.Trim <> String.Empty Then
			If Not Common.IsValidSerialNo(dbConnection, serialNo, gConnection) Then
				Return False
			End If
			Return True
		End If
	End Function

	''' <summary>
	''' Fill the custom field controls with their stored values
	''' </summary>
	''' <param name="bOutField"></param>
	''' <remarks></remarks>
	Private Sub SetCustomFieldValues(ByVal bOutField As Boolean)
		' Copies stored custom field values into the matching editors. bOutField selects the OUT
		' field table and LayoutControlOUTCustom, otherwise the IN field table and
		' LayoutControlOUTSearchInfo.
		Dim drField As DataRow
		Dim drInField As DataRow

		If bOutField Then
			If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse Not ds.Tables.Contains("") Then
				ds = Common.LookupOUTField(dbConnection.DBConnection, gConnection, False, True)
			End If

			For Each drField In ds.Tables("").Rows
				' Rows are used only when not deleted, when their name column is filled and when
				' the layout has a control of that name, so DirectCast below never sees Nothing.
				If drField.RowState <> DataRowState.Deleted AndAlso drField("").ToString <> String.Empty AndAlso LayoutControlOUTCustom.GetControlByName(drField("").ToString) IsNot Nothing Then
					' The Select Case picks the DevExpress editor type to cast to, and each branch
					' assigns the row's value as text to that editor's EditValue.
					Select Case drField("").ToString
						Case ""
							If drField("").ToString <> "" Then
								DirectCast(LayoutControlOUTCustom.GetControlByName(drField("").ToString), DevExpress.XtraEditors.TextEdit).EditValue = drField("").ToString
							Else
								DirectCast(LayoutControlOUTCustom.GetControlByName(drField("").ToString), DevExpress.XtraEditors.LookUpEdit).EditValue = drField("").ToString
							End If
						Case ""
							DirectCast(LayoutControlOUTCustom.GetControlByName(drField("").ToString), DevExpress.XtraEditors.SpinEdit).EditValue = drField("").ToString
						Case ""
							DirectCast(LayoutControlOUTCustom.GetControlByName(drField("").ToString), DevExpress.XtraEditors.CheckEdit).EditValue = drField("").ToString
						Case ""
							DirectCast(LayoutControlOUTCustom.GetControlByName(drField("").ToString), DevExpress.XtraEditors.DateEdit).EditValue = drField("").ToString
					End Select
				End If
				drField = Nothing
			Next
		Else
			' IN field data is fetched lazily and then reused on later calls, matching the ds
			' cache used in the OUT branch.
			If DsInField Is Nothing OrElse DsInField.Tables.Count = 0 OrElse Not DsInField.Tables.Contains("") Then
				DsInField = Common.LookupINField(dbConnection.DBConnection, gConnection, False, False, True)
			End If

			For Each drInField In DsInField.Tables("").Rows
				If drInField.RowState <> DataRowState.Deleted AndAlso drInField("").ToString <> String.Empty AndAlso LayoutControlOUTSearchInfo.GetControlByName(drInField("").ToString) IsNot Nothing Then
					Select Case drInField("").ToString
						Case ""
							If drInField("").ToString <> "" Then
								DirectCast(LayoutControlOUTSearchInfo.GetControlByName(drInField("").ToString), DevExpress.XtraEditors.TextEdit).EditValue = drInField("").ToString
							Else
								DirectCast(LayoutControlOUTSearchInfo.GetControlByName(drInField("").ToString), DevExpress.XtraEditors.LookUpEdit).EditValue = drInField("").ToString
							End If
						Case ""
							DirectCast(LayoutControlOUTSearchInfo.GetControlByName(drInField("").ToString), DevExpress.XtraEditors.SpinEdit).EditValue = drInField("").ToString
						Case ""
							DirectCast(LayoutControlOUTSearchInfo.GetControlByName(drInField("").ToString), DevExpress.XtraEditors.CheckEdit).EditValue = drInField("").ToString
						Case ""
							DirectCast(LayoutControlOUTSearchInfo.GetControlByName(drInField("").ToString), DevExpress.XtraEditors.DateEdit).EditValue = drInField("").ToString
					End Select
				End If
				drInField = Nothing
			Next
		End If
	End Sub

	Private Sub CustomField_KeyPress(ByVal sender As Object, _
		  ByVal e As System.Windows.Forms.KeyPressEventArgs)
		If e.KeyChar = "" Then
			SendKeys.Send("")
		End If
	End Sub

	''' <summary>
	''' This function will automatic search the serial no
	'''  - when have scan event
	''' </summary>
	''' <param name="sender"></param>
	''' <remarks></remarks>
	Private Sub SearchSerialNo_KeyPress(ByVal sender As Object, _
		  ByVal e As System.Windows.Forms.KeyPressEventArgs)
		' Scanners usually end a code with Enter, so an Enter key press in the serial box starts
		' the search straight away.
		If e.KeyChar = ChrW(Keys.Enter) Then
            PerformsSerialNumberSearch(sender)
        End If
    End Sub

	''' <summary>
	''' Search for stock based on serial no
	''' </summary>
	''' <param name="sender"></param>
	''' <remarks></remarks>
    Protected Sub PerformsSerialNumberSearch(ByVal sender As Object)

        ' Guards run in order: empty text, then a sender that is not the SerialNoTextEdit control,
        ' then a serial that fails validation. Each guard returns before any search state is
        ' touched.
        If TryCast(sender, DevExpress.XtraEditors.TextEdit).Text.Trim = String.Empty Then
            Return
        End If

		If TryCast(sender, DevExpress.XtraEditors.TextEdit).Name.Trim <> "SerialNoTextEdit" Then
			Return
		End If

		'---- check for invalid serial no ----
		If Not IsValidSerialNoForRetrieve(TryCast(sender, DevExpress.XtraEditors.TextEdit).Text.Trim) Then
			' After the error message, focus returns to the serial box so the user can rescan
			' without clicking.
			XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_INVALID_SERIAL_NO, _
								My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			TryCast(sender, DevExpress.XtraEditors.TextEdit).Focus()
			Return
		End If

        ' Splitting on the characters of cGeneral.V0 counts the serials in the text. With one
        ' piece, for example a single scanned serial with no separator, the item picture is
        ' loaded, the multi-scan controls are cleared and m_SerialScanMode is turned off. Text
        ' that splits into several pieces keeps the multi-scan state.
        If (TryCast(sender, DevExpress.XtraEditors.TextEdit).Text.Trim.Split(cGeneral.V0.ToCharArray)).Length <= 1 Then
            OperationCommon.LoadPictureIntoBox(PicItem, TryCast(sender, DevExpress.XtraEditors.TextEdit).Text.Trim(), gConnection, dbConnection, gc_ACTION_RETRIEVE)
            ClearMultiScanControl()
            m_SerialScanMode = False
        End If

        ' The flag and both serial filters must be set before SearchStock runs, because it reads
        ' them from d_AdvancedSearchResult. The call passes False, unlike the True passed by the
        ' item box handler.
        d_AdvancedSearchResult.m_SearchOK = True

        d_AdvancedSearchResult.m_strSerialNoFilter = New StringBuilder
        ' The query filter carries the serial, its quotes doubled, between cGeneral.V5 and
        ' cGeneral.V6, while the display filter keeps the text as typed.
        d_AdvancedSearchResult.m_strSerialNoFilter.Append(cGeneral.V5 & FixQuote(TryCast(sender, DevExpress.XtraEditors.TextEdit).Text.Trim) & cGeneral.V6)
        d_AdvancedSearchResult.m_strDisplaySerialNoFilter = New StringBuilder
        d_AdvancedSearchResult.m_strDisplaySerialNoFilter.Append(TryCast(sender, DevExpress.XtraEditors.TextEdit).Text)
        SearchStock(False)
    End Sub

#End Region
End Class
