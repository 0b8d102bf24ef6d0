' Runs the stock take report's quick-filter panel and Find button, and saves the child grid's
' column layout whenever a column is resized or dragged. CustomizeFilterDisplay resets the filter
' strings and editors and hides every layout item, then shows again only the items the report type
' needs. Validate_Search reads that visibility to decide whether to check the dates, so
' CustomizeFilterDisplay has to run before a search. cmdFind_Click validates the input, clears
' g_bFilterError and calls GEN_SQL, then reports an empty result only if nothing during GEN_SQL
' set that flag.
Option Strict On
Option Explicit On

Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid

Imports System.Data.SqlClient

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraUserctrlStkTake
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Save column order when column width changed
    ''' </summary>
    Public Sub HandleReportChildDoColumnWidthChanged(ByVal sender As Object, ByVal e As ColumnEventArgs)
        ' Only a GridView sender is handled; any other view type is ignored and no layout is
        ' saved.
        If TypeOf (sender) Is GridView Then
            Dim vew As GridView = CType(sender, GridView)

            ' The layout key joins m_strControlName with "_TakeReportChild" and is saved per user,
            ' so each control instance and user keeps its own column order; the drag-drop handler
            ' uses the same key and updates the same saved layout.
            modFunction.SaveColumnOrder(vew, m_strControlName & "_TakeReportChild", SysInfo.UserID, g_strDA)
        End If
    End Sub

    ''' <summary>
    ''' Save column order when column position changed
    ''' </summary>
    Public Sub HandleReportChildDoDragDrop(ByVal sender As Object, ByVal e As DragObjectDropEventArgs)
        ' Only a dropped GridColumn triggers a save; any other drag object is ignored.
        If TypeOf (e.DragObject) Is GridColumn Then
            If TypeOf (sender) Is GridView Then
                Dim vew As GridView = CType(sender, GridView)

                modFunction.SaveColumnOrder(vew, m_strControlName & "_TakeReportChild", SysInfo.UserID, g_strDA)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Close report column chooser form related to current activate user control
    ''' </summary>
    Public Sub CloseReportColumnChooser()
        ' Both gv and its customization form are checked first, so calling this when the chooser
        ' was never opened does nothing; the form is hidden, not disposed.
        If Not gv Is Nothing AndAlso Not CType(gv, GridView).CustomizationForm Is Nothing Then
            CType(gv, GridView).CustomizationForm.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Customize QuickFilter
    ''' </summary>
    Public Sub CustomizeFilterDisplay(ByVal m_strReportType As String)
        'Initialize filter string
        m_strHidden = ""
        m_strTakeNo = ""
        m_strArea = ""
        m_strLct = ""
        m_strItem = ""
        m_strSales = ""
        m_strSerial = ""
        ' An empty NullText makes a cleared combo show blank instead of placeholder text.
        cboItemCode.Properties.NullText = ""
        cboLctCode.Properties.NullText = ""
        cboSerialNo.Properties.NullText = ""
        cboSuppCust.Properties.NullText = ""
        cboCommon.Properties.NullText = ""
        cboTxnNo.Properties.NullText = ""
        cboEventCode.Properties.NullText = ""
        cboArea.Properties.NullText = ""
        cboUnitCost.Properties.NullText = ""
        ' Clearing EditValue removes any selection left from an earlier report, so old values
        ' cannot carry over into a new search.
        cboCommon.EditValue = Nothing
        cboTxnNo.EditValue = Nothing
        cboEventCode.EditValue = Nothing
        cboItemCode.EditValue = Nothing
        cboLctCode.EditValue = Nothing
        cboSerialNo.EditValue = Nothing
        cboSuppCust.EditValue = Nothing
        cboUnitCost.EditValue = Nothing
        cboTxnNo.EditValue = Nothing
        cboArea.EditValue = Nothing
        txtDay.EditValue = Nothing
        monthEdit.EditValue = Nothing
        ' Both dates default to today, so a valid range exists even if the user never touches
        ' them.
        updStartDate.EditValue = Now.Date
        updEndDate.EditValue = Now.Date
        radGroup.SelectedIndex = 0
        updStartDate.Enabled = True
        updEndDate.Enabled = True
        lycStartDate.Text = Common.Captialize(Common.Peroid.StartDate)
        ' Every layout item is hidden first, so each Case only has to list what it shows. A report
        ' type with no matching Case keeps all filters hidden, including the Find button.
        lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycExpiryDay.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycDays.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycMonth.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycTxnNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycTxnNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSerialNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSerialNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycAlertEvent.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycArea.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycAreaFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycGrouping.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycFind.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        Select Case m_strReportType
            Case "RPT08020B"
                ' The range preset is set before the date items are shown.
                cbRange.EditValue = Range.ThisMonthToDate
                lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycTxnNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycTxnNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ' lycFind is made visible only in this Case, so only this report type shows a Find
                ' button.
                lycFind.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        End Select
    End Sub

    Private Sub cmdFind_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        ' A failed validation ends the click before any query is built.
        If Not Validate_Search() Then Exit Sub

        ' The flag is cleared here so an error from an earlier search cannot suppress this
        ' search's no-data message.
        g_bFilterError = False

        GEN_SQL()

        ' An empty grid counts as "no data" only when GEN_SQL flagged no filter error; when an
        ' error was flagged, the info message is not shown.
        If CType(gv, GridView).RowCount = 0 AndAlso Not g_bFilterError Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Function Validate_Search() As Boolean
        ' bRtn starts as False, so every early Return reports a failure.
        Dim bRtn As Boolean = False

        ' Dates are checked only when both date items are visible, and that visibility is set by
        ' CustomizeFilterDisplay for the current report type.
        If lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always And lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
            ' A blank start or end date shows a warning and puts focus on the start date.
            If updStartDate.Text.Trim = String.Empty Or updEndDate.Text.Trim = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0015, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                updStartDate.SelectAll()
                updStartDate.Focus()
                Return bRtn
            End If

            ' The texts are converted with CDate and compared. For example, a start date one day
            ' after the end date shows msg_0008 and returns False. Equal dates pass.
            If CDate(updStartDate.Text.Trim) > CDate(updEndDate.Text.Trim) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0008, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                updStartDate.SelectAll()
                updStartDate.Focus()
                Return bRtn
            End If
        End If

        ' An empty day field is allowed. Only non-empty text must pass Common.IsInteger.
        If txtDay.Text.Trim <> String.Empty Then
            If Not Common.IsInteger(txtDay.Text.Trim) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0058, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtDay.SelectAll()
                txtDay.Focus()
                Return bRtn
            End If
        End If

        ' Execution reaches this point only after every visible check has passed.
        bRtn = True

        Return bRtn
    End Function

End Class
