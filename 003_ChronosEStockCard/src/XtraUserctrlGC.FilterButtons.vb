' Handles the filter buttons and lookup setup of a report control. Each filter button opens a
' search dialog, picked by the report type in m_strReportType. When the search succeeds, the
' picked code is shown as the editor's NullText, and the dialog's where-clause text is kept in one
' of six m_str...WhereClause fields. The two date editors rebuild the range text on a mouse press
' or key press. The Find button swaps between two preset fonts on focus. The Clean routines rebind
' the serial number and location lookups to fresh tables that begin with a blank row.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Drawing.Printing


Imports Chronos2

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting

#End Region

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private m_strItemWhereClause As String
    Private m_strTxnNoWhereClause As String
    Private m_strLctWhereClause As String
    Private m_strSNWhereClause As String
    Private m_strSuppCustWhereClause As String
    Private m_strAreaWhereClause As String
    Private ReadOnly m_fntFindBold As New Font(gcVERDANA_FONT, 8.25!, FontStyle.Bold)
    Private ReadOnly m_fntFindRegular As New Font(gcVERDANA_FONT, 8.25!, FontStyle.Regular)

    ''' <summary>
    ''' Builds the range text from the current EditValue of both date editors and passes it to
    ''' DisplayDateRange. The KeyDown handler below does the same steps, so mouse and keyboard input
    ''' both refresh the range.
    ''' </summary>
    Private Sub updStartDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles updStartDate.MouseDown
        Dim strDateRange As String
        strDateRange = DateUtil.GetDateRange(CDate(Me.updStartDate.EditValue), CDate(Me.updEndDate.EditValue))
        DisplayDateRange(strDateRange)
    End Sub

    Private Sub updStartDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles updStartDate.KeyDown
        Dim strDateRange As String
        strDateRange = DateUtil.GetDateRange(CDate(Me.updStartDate.EditValue), CDate(Me.updEndDate.EditValue))
        DisplayDateRange(strDateRange)
    End Sub

    Private Sub cmdFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.GotFocus
        ' The Find button turns bold while focused and back to regular on LostFocus. Each change
        ' reuses one of two Fonts at 8.25 pt.
        Me.cmdFind.Appearance.Font = m_fntFindBold
    End Sub

    Private Sub cmdFind_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.LostFocus
        Me.cmdFind.Appearance.Font = m_fntFindRegular
    End Sub

    ''' <summary>
    ''' Opens the item search and records the item filter. The search is limited to inventory items
    ''' for some report types.
    ''' </summary>
    Private Sub cmdItemFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdItemFilter.Click
        Dim objResult As SearchItemResult
        Dim enmItemType As ItemType = ItemType.All

        ' The listed report types narrow the search to ItemType.Inventory, and every other type
        ' keeps ItemType.All. Or evaluates every operand, so the whole chain is checked each time.
        If m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or _
           m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or _
           m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Or m_strReportType = "" Then
            enmItemType = ItemType.Inventory
        End If

        ' If bStatus is false, the editor and m_strItemWhereClause are left as they were.
        objResult = XtraFrmSearchItem.SearchItemResults("", True, enmItemType)
        If objResult.bStatus Then
            If objResult.arrItemCode.Count = 1 Then
                ' Clearing EditValue makes the editor show its NullText, so the picked code
                ' appears as display text rather than as a value bound from the editor's list.
                Me.ItemLookupEdit.EditValue = Nothing
                Me.ItemLookupEdit.Properties.NullText = objResult.arrItemCode(0).ToString
            ElseIf objResult.arrItemCode.Count > 1 Then
                Me.ItemLookupEdit.EditValue = Nothing
                ' When several items are picked, only the first code is shown, with a literal
                ' appended to it.
                Me.ItemLookupEdit.Properties.NullText = objResult.arrItemCode(0).ToString & ""
            End If
            ' This is stored whenever bStatus is true, even when no codes came back, because it
            ' sits outside both Count branches. In that case the editor keeps its old text but the
            ' where clause is replaced.
            m_strItemWhereClause = objResult.strWhereClause
        End If
    End Sub

    ''' <summary>
    ''' Opens a record search and records the supplier or customer filter, choosing the branch from
    ''' the report type. All four branches write to the same cboSuppCust editor and
    ''' m_strSuppCustWhereClause.
    ''' </summary>
    Private Sub cmdSuppFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSuppFilter.Click
        Dim objSupplierResult As SearchRecordResult
        Dim objCustomerResult As SearchRecordResult
        Dim objRecordResult As SearchRecordResult
        Dim objDescResult As SearchRecordResult

        ' A report type outside all four Case lists runs no search and leaves
        ' m_strSuppCustWhereClause unchanged.
        Select Case m_strReportType
            Case "", "", "", "", "", "", "", "", "", "", ""
                objSupplierResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
                If objSupplierResult.bStatus Then
                    If objSupplierResult.arrCode.Count = 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objSupplierResult.arrCode(0).ToString
                    ElseIf objSupplierResult.arrCode.Count > 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objSupplierResult.arrCode(0).ToString & ""
                    End If
                    m_strSuppCustWhereClause = objSupplierResult.strWhereClause
                End If

            Case "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""
                objCustomerResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
                If objCustomerResult.bStatus Then
                    If objCustomerResult.arrCode.Count = 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objCustomerResult.arrCode(0).ToString
                    ElseIf objCustomerResult.arrCode.Count > 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objCustomerResult.arrCode(0).ToString & ""
                    End If
                    m_strSuppCustWhereClause = objCustomerResult.strWhereClause
                End If

            Case ""
                objRecordResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
                If objRecordResult.bStatus Then
                    If objRecordResult.arrCode.Count = 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objRecordResult.arrCode(0).ToString
                    ElseIf objRecordResult.arrCode.Count > 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objRecordResult.arrCode(0).ToString & ""
                    End If
                    m_strSuppCustWhereClause = objRecordResult.strWhereClause
                End If

            Case "", "", "", ""
                objDescResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
                If objDescResult.bStatus Then
                    ' This group reads arrDescription instead of arrCode, so the editor shows a
                    ' description rather than a code.
                    If objDescResult.arrDescription.Count = 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objDescResult.arrDescription(0).ToString
                    ElseIf objDescResult.arrDescription.Count > 1 Then
                        Me.cboSuppCust.EditValue = Nothing
                        Me.cboSuppCust.Properties.NullText = objDescResult.arrDescription(0).ToString & ""
                    End If
                    m_strSuppCustWhereClause = objDescResult.strWhereClause
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The serial number search runs for every report type, with no Select Case check. It follows
    ''' the same show-first-code and keep-where-clause steps as the other filters.
    ''' </summary>
    Private Sub cmdSrNoFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSrNoFilter.Click
        Dim objResult As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
        If objResult.bStatus Then
            If objResult.arrCode.Count = 1 Then
                Me.cboSerialNo.EditValue = Nothing
                Me.cboSerialNo.Properties.NullText = objResult.arrCode(0).ToString
            ElseIf objResult.arrCode.Count > 1 Then
                Me.cboSerialNo.EditValue = Nothing
                Me.cboSerialNo.Properties.NullText = objResult.arrCode(0).ToString & ""
            End If
            m_strSNWhereClause = objResult.strWhereClause
        End If
    End Sub

    ''' <summary>
    ''' Opens the location search form directly instead of going through a shared search helper. It
    ''' returns the selection as an ArrayList through SelectedLocationList.
    ''' </summary>
    Private Sub cmdLctFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLctFilter.Click
        Dim frmSearch As New XtraFrmSearchLocation
        frmSearch.MaximumAllowSelect = -1
        frmSearch.StartPosition = FormStartPosition.CenterScreen
        frmSearch.DataReturnType = XtraFrmSearchLocation.ReturnType.ArrayList
        frmSearch.ShowDialog()
        ' Canceled means the dialog was dismissed, so the editor and m_strLctWhereClause stay
        ' unchanged.
        If Not frmSearch.Canceled Then
            If frmSearch.SelectedLocationList.Count = 1 Then
                Me.cboLctCode.EditValue = Nothing
                Me.cboLctCode.Properties.NullText = frmSearch.SelectedLocationList(0).ToString
            ElseIf frmSearch.SelectedLocationList.Count > 1 Then
                Me.cboLctCode.EditValue = Nothing
                Me.cboLctCode.Properties.NullText = frmSearch.SelectedLocationList(0).ToString & ""
            End If
            ' The location filter takes strLocationCode from the form rather than a strWhereClause
            ' field.
            m_strLctWhereClause = frmSearch.strLocationCode
        End If
        ' ShowDialog does not dispose the form when it closes, so the form is released here on
        ' both the cancel and confirm paths.
        frmSearch.Dispose()
    End Sub

    ''' <summary>
    ''' Area search for two report types. Any other report type runs no search and keeps
    ''' m_strAreaWhereClause.
    ''' </summary>
    Private Sub cmdAreaFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAreaFilter.Click
        Dim objResult As SearchRecordResult
        Dim objOtherResult As SearchRecordResult

        Select Case m_strReportType
            Case ""
                objResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
                If objResult.bStatus Then
                    If objResult.arrCode.Count = 1 Then
                        Me.cboArea.EditValue = Nothing
                        Me.cboArea.Properties.NullText = objResult.arrCode(0).ToString
                    ElseIf objResult.arrCode.Count > 1 Then
                        Me.cboArea.EditValue = Nothing
                        Me.cboArea.Properties.NullText = objResult.arrCode(0).ToString & ""
                    End If
                    m_strAreaWhereClause = objResult.strWhereClause
                End If

            Case ""
                objOtherResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
                If objOtherResult.bStatus Then
                    If objOtherResult.arrCode.Count = 1 Then
                        Me.cboArea.EditValue = Nothing
                        Me.cboArea.Properties.NullText = objOtherResult.arrCode(0).ToString
                    ElseIf objOtherResult.arrCode.Count > 1 Then
                        Me.cboArea.EditValue = Nothing
                        Me.cboArea.Properties.NullText = objOtherResult.arrCode(0).ToString & ""
                    End If
                    m_strAreaWhereClause = objOtherResult.strWhereClause
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Transaction number search, available for just one report type. For any other type the click
    ''' does nothing.
    ''' </summary>
    Private Sub cmdTxnNoFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTxnNoFilter.Click
        Dim objResult As SearchRecordResult

        Select Case m_strReportType
            Case ""
                objResult = XtraFrmCommonSearch.SearchRecordResults("", "", True)
                If objResult.bStatus Then
                    If objResult.arrCode.Count = 1 Then
                        Me.cboTxnNo.EditValue = Nothing
                        Me.cboTxnNo.Properties.NullText = objResult.arrCode(0).ToString
                    ElseIf objResult.arrCode.Count > 1 Then
                        Me.cboTxnNo.EditValue = Nothing
                        Me.cboTxnNo.Properties.NullText = objResult.arrCode(0).ToString & ""
                    End If
                    m_strTxnNoWhereClause = objResult.strWhereClause
                End If
        End Select
    End Sub

#Region "Clean Lookup Function"

    ''' <summary>
    ''' Reloads cboSerialNo from a fresh serial lookup and leaves the blank first row selected.
    ''' </summary>
    Private Sub CleanSerialNumberCombo()
        Dim dsResult As New DataSet
        Dim drReader As DataRow

        ' The lookup returns the serials (TSRSerialNo) under its column SN.
        dsResult = Common.LookupSerialNoBasic(gobjAppSettings.strConnectionString, gobjAppSettings.strDatabaseName, -1, False)

        drReader = dsResult.Tables(0).NewRow
        drReader("SN") = ""

        ' A blank row is placed first so the list offers an empty choice. Setting EditValue to ""
        ' selects it, because ValueMember is the same SN column.
        dsResult.Tables(0).Rows.InsertAt(drReader, 0)
        Me.cboSerialNo.EditValue = ""
        ' The old view columns are cleared before the new DataSource is bound, so columns from an
        ' earlier table do not carry over.
        Me.cboSerialNo.Properties.View.Columns.Clear()
        Me.cboSerialNo.Properties.DataSource = dsResult.Tables(0)
        Me.cboSerialNo.Properties.DisplayMember = "SN"
        Me.cboSerialNo.Properties.ValueMember = "SN"

    End Sub

    ''' <summary>
    ''' Reloads cboLctCode from a fresh location lookup with a blank first row, selects that row,
    ''' and shows only the code and description columns.
    ''' </summary>
    Private Sub CleanLocationCombo()
        Dim dsResult As New DataSet
        Dim drReader As DataRow

        dsResult = Common.LookupLocationBasic(gobjAppSettings.strConnectionString, -1)

        drReader = dsResult.Tables(0).NewRow
        ' The blank row gets Location_ID 0 and an empty code and description. Each of the three
        ' columns must exist in the returned table, or the assignment throws.
        drReader("Location_ID") = 0
        drReader("Location_Code") = ""
        drReader("Description") = ""

        dsResult.Tables(0).Rows.InsertAt(drReader, 0)
        ' Setting EditValue to "" selects the blank row, because ValueMember is Location_Code and
        ' that row's code is empty.
        Me.cboLctCode.EditValue = ""
        Me.cboLctCode.Properties.View.Columns.Clear()
        Me.cboLctCode.Properties.DataSource = dsResult.Tables(0)
        Me.cboLctCode.Properties.DisplayMember = "Location_Code"
        Me.cboLctCode.Properties.ValueMember = "Location_Code"
        ' PopulateViewColumns rebuilds the grid columns from the table after the Clear above. It
        ' must run before the next line, because Columns("Location_ID") has to exist before it can
        ' be hidden.
        Me.cboLctCode.Properties.PopulateViewColumns()
        Me.cboLctCode.Properties.View.Columns("Location_ID").Visible = False

    End Sub

#End Region

End Class
