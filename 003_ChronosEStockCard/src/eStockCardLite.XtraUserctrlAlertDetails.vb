' Builds a SQL filter from the date range and the alert event choice, runs three alert queries
' with it (inventory, shelf life and item reserve), and binds each result to its own grid with
' per-user column layout. The Find button drives GEN_SQL, which builds the clause and hands it to
' RunReportAL001 only for report type rptAL001. The event code combo reloads its lookup whenever
' it is entered. Changing the combo's value clears m_strEventCode, so the combo choice takes over
' from any preset code list. The clause is kept in m_strMasterwhereclause and rebuilt from scratch
' on each run.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils

Imports System.Drawing.Printing
Imports DevExpress.Utils.Menu
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Resources
Imports DevExpress.XtraGrid.Columns
Imports System.Web.mail
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid

Partial Public Class XtraUserctrlAlertDetails
    Inherits DevExpress.XtraEditors.XtraUserControl
    ''' <summary>
    ''' Raw code list placed inside IN (...) as written, so it must already be valid SQL, e.g.
    ''' 'A01','A02'. When non-empty it takes precedence over the combo.
    ''' </summary>
    Private m_strEventCode As String
    ''' <summary>
    ''' Full WHERE clause built by GEN_SQL; the same text is passed to all three report queries.
    ''' </summary>
    Private m_strMasterwhereclause As String
    Private m_strVendorWhereclause As String

    ''' <summary>
    ''' Only the rptAL001 report type does anything; other types leave the grids untouched. Any
    ''' exception, such as CDate failing on date text that does not parse, is shown in an error box
    ''' instead of propagating.
    ''' </summary>
    Public Sub GEN_SQL()
        Try
            Select Case m_strReportType
                Case rptAL001
                    m_strMasterwhereclause = String.Empty
                    m_strVendorWhereclause = String.Empty


                    ' date field
                    m_strMasterwhereclause = "WHERE AlertView.EntryDate BETWEEN " & Format(CDate(updStartDate.Text.Trim), SQL_DATE_FORMAT) & " AND " & Format(CDate(updEndDate.Text.Trim), SQL_DATE_FORMAT) & ""
                    ' A preset list wins; the combo value is only consulted when the list is
                    ' empty.
                    If m_strEventCode <> String.Empty Then
                        m_strMasterwhereclause = m_strMasterwhereclause & " AND (AlertView.EventCode in (" & m_strEventCode & "))"
                    Else
                        ' A Nothing or blank combo value adds no event filter, so every event code
                        ' in the date range is returned.
                        If Not (cboEventCode.EditValue Is Nothing) Then
                            If Convert.ToString(cboEventCode.EditValue).Trim <> String.Empty Then
                                ' The value compared is the combo's ValueMember (the gn_AllID
                                ' column), escaped by SafeSQL and quoted as a string literal.
                                m_strMasterwhereclause = m_strMasterwhereclause & " AND (AlertView.EventCode = '" & SafeSQL(Convert.ToString(cboEventCode.EditValue)) & "')"
                            End If
                        End If
                    End If


                    RunReportAL001(m_strMasterwhereclause)
            End Select
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Any user change drops the preset list, so the next GEN_SQL filters on the combo instead.
    ''' </summary>
    Private Sub cboEventCode_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEventCode.EditValueChanged
        m_strEventCode = ""
    End Sub

    Private Sub cboEventCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEventCode.Enter
        LoadEventCodeLookup()
    End Sub

    ''' <summary>
    ''' Rebuilds the event lookup from the database each time the combo is entered, so the list
    ''' reflects current events.
    ''' </summary>
    Private Sub LoadEventCodeLookup()
        Dim rowds As DataRow
        Dim ds As New DataSet

        ' Assumes the lookup returns at least one table; Tables(0) is used unguarded below.
        ds = LookupAlertEvent(g_ClientConn, g_Language)
        ' A blank row with ID 0 and empty code and name goes at index 0, giving the list an empty
        ' first choice.
        rowds = ds.Tables(0).NewRow
        rowds(gn_AllID) = 0
        rowds(gc_AllCode) = ""
        rowds(gc_AllName) = ""
        ds.Tables(0).Rows.InsertAt(rowds, 0)
        ' Clearing the value raises EditValueChanged when it differs, which also clears
        ' m_strEventCode.
        cboEventCode.EditValue = ""
        ' Columns are cleared before PopulateColumns so repeated entries into the combo do not
        ' stack duplicate columns.
        cboEventCode.Properties.View.Columns.Clear()
        cboEventCode.Properties.DataSource = ds.Tables(0)
        cboEventCode.Properties.View.PopulateColumns(ds.Tables(0))
        cboEventCode.Properties.DisplayMember = gc_AllName
        cboEventCode.Properties.ValueMember = gn_AllID
        cboEventCode.Properties.View.Columns(gn_AllID).Visible = False
    End Sub

#Region "Report AL001"
    ''' <summary>
    ''' Runs the three queries in a fixed order: inventory, then shelf life, then item reserve. Each
    ''' later query runs only if the earlier dataset came back with at least one table. If one comes
    ''' back with none, the method exits and the remaining grids keep whatever they showed before.
    ''' </summary>
    Protected Sub RunReportAL001(ByRef m_strMasterwhereclause As String)
        ' A new report helper is created on every run and stored in the shared m_clsReports field.
        m_clsReports = New clsReports

        Dim dvMain As DataView
        Dim dvMainManager As DataViewManager
        Dim ds As New DataSet


        If m_strMasterwhereclause.Trim = String.Empty Then
            m_clsReports.GetAlertInventoryDetailsReports(g_ClientConn, g_Language, ds, m_strMasterwhereclause, -1)
        Else
            m_clsReports.GetAlertInventoryDetailsReports(g_ClientConn, g_Language, ds, m_strMasterwhereclause, -1)
        End If


        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then
                Exit Sub
            End If
            ' Only the first table is bound, through a view created by a DataViewManager over the
            ' whole dataset.
            dvMainManager = New DataViewManager(ds)
            dvMain = dvMainManager.CreateDataView(ds.Tables(0))
            gcInv.DataSource = dvMain
            ' Columns must exist before formatting, because the format routine looks them up by
            ' name.
            gvInv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewAL001ForInv(gvInv)
            ' Standard grid settings are applied after the report-specific formatting.
            DoGridStandard(gvInv)

            Dim ds1 As New DataSet
            If m_strMasterwhereclause.Trim = String.Empty Then
                m_clsReports.GetAlertShelfLifeDetailsReports(g_ClientConn, g_Language, ds1, m_strMasterwhereclause, -1)
            Else
                m_clsReports.GetAlertShelfLifeDetailsReports(g_ClientConn, g_Language, ds1, m_strMasterwhereclause, -1)
            End If

            If Not ds1 Is Nothing Then
                If ds1.Tables.Count = 0 Then
                    Exit Sub
                End If

                Dim dvMainManager1 As DataViewManager
                Dim dvMain1 As DataView


                ' Same binding pattern as the inventory grid, for the shelf life result.
                dvMainManager1 = New DataViewManager(ds1)
                dvMain1 = dvMainManager1.CreateDataView(ds1.Tables(0))
                gcShelfLife.DataSource = dvMain1
                gvShelfLife.PopulateColumns(ds1.Tables(0))
                FormatReportgridViewAL001ForShelfLife(gvShelfLife)
                DoGridStandard(gvShelfLife)

                Dim ds2 As New DataSet
                If m_strMasterwhereclause.Trim = String.Empty Then
                    m_clsReports.GetAlertItemReserveDetailsReports(g_ClientConn, g_Language, ds2, m_strMasterwhereclause, -1)
                Else
                    m_clsReports.GetAlertItemReserveDetailsReports(g_ClientConn, g_Language, ds2, m_strMasterwhereclause, -1)
                End If

                If Not ds2 Is Nothing Then
                    If ds2.Tables.Count = 0 Then
                        Exit Sub
                    End If
                    Dim dvMainManager2 As DataViewManager
                    Dim dvMain2 As DataView


                    ' Same binding pattern for the item reserve result, the last of the three.
                    dvMainManager2 = New DataViewManager(ds2)
                    dvMain2 = dvMainManager2.CreateDataView(ds2.Tables(0))
                    gcItemReserve.DataSource = dvMain2
                    gvItemReserve.PopulateColumns(ds2.Tables(0))
                    FormatReportgridViewAL001ForItemReserve(gvItemReserve)
                    DoGridStandard(gvItemReserve)
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Applies band settings, numeric COST formatting and a hidden LINEITEMGUID, then the user's
    ''' saved layout under the GridLayouts_AlertInvDetails key. Each column step checks for Nothing,
    ''' so a column missing from the query result is simply skipped.
    ''' </summary>
    Public Sub FormatReportgridViewAL001ForInv(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        SetBandProperty(maingridview, "", g_User.UserID, g_Language)

        If Not maingridview.Columns("COST") Is Nothing Then
            maingridview.Columns("COST").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("COST").DisplayFormat.FormatString = gc_OnlyNumeric
        End If

        If Not maingridview.Columns("LINEITEMGUID") Is Nothing Then
            maingridview.Columns("LINEITEMGUID").Visible = False
        End If

        ' The per-user layout is applied last, after the fixed column settings.
        SetColumnsPropertyPerUser(maingridview, "GridLayouts_AlertInvDetails", g_User.UserID, g_Language)

    End Sub
    ''' <summary>
    ''' Same steps as the inventory grid, plus numeric PRICE, with layout key
    ''' GridLayouts_AlertItemReserve.
    ''' </summary>
    Public Sub FormatReportgridViewAL001ForItemReserve(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        SetBandProperty(maingridview, "", g_User.UserID, g_Language)

        If Not maingridview.Columns("COST") Is Nothing Then
            maingridview.Columns("COST").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("COST").DisplayFormat.FormatString = gc_OnlyNumeric
        End If
        If Not maingridview.Columns("PRICE") Is Nothing Then
            maingridview.Columns("PRICE").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("PRICE").DisplayFormat.FormatString = gc_OnlyNumeric
        End If

        If Not maingridview.Columns("LINEITEMGUID") Is Nothing Then
            maingridview.Columns("LINEITEMGUID").Visible = False
        End If

        SetColumnsPropertyPerUser(maingridview, "GridLayouts_AlertItemReserve", g_User.UserID, g_Language)

    End Sub
    ''' <summary>
    ''' Same steps as the item reserve grid, with layout key GridLayouts_AlertShelfLife.
    ''' </summary>
    Public Sub FormatReportgridViewAL001ForShelfLife(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        SetBandProperty(maingridview, "", g_User.UserID, g_Language)

        If Not maingridview.Columns("COST") Is Nothing Then
            maingridview.Columns("COST").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("COST").DisplayFormat.FormatString = gc_OnlyNumeric
        End If
        If Not maingridview.Columns("PRICE") Is Nothing Then
            maingridview.Columns("PRICE").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("PRICE").DisplayFormat.FormatString = gc_OnlyNumeric
        End If
        If Not maingridview.Columns("LINEITEMGUID") Is Nothing Then
            maingridview.Columns("LINEITEMGUID").Visible = False
        End If

        SetColumnsPropertyPerUser(maingridview, "GridLayouts_AlertShelfLife", g_User.UserID, g_Language)
    End Sub

#End Region

    ''' <summary>
    ''' Maps a period constant to the matching Range value in cbRange by exact string comparison. A
    ''' string matching none of the constants leaves the combo unchanged.
    ''' </summary>
    Private Sub SetComboRangeType(ByRef Range As String)
        If Range = PeriodRange_Today Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.Today
        ElseIf Range = PeriodRange_Yesterday Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.Yesterday
        ElseIf Range = PeriodRange_ThisWeek Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisWeek
        ElseIf Range = PeriodRange_ThisWeekToDate Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisWeekToDate
        ElseIf Range = PeriodRange_LastWeek Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.LastWeek
        ElseIf Range = PeriodRange_Last7Days Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.Last7Days
        ElseIf Range = PeriodRange_ThisMonth Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisMonth
        ElseIf Range = PeriodRange_ThisMonthToDate Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisMonthToDate
        ElseIf Range = PeriodRange_LastMonth Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.LastMonth
        ElseIf Range = PeriodRange_ThisQuarter Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisQuarter
        ElseIf Range = PeriodRange_ThisQuarterToDate Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisQuarterToDate
        ElseIf Range = PeriodRange_LastQuarter Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.LastQuarter
        ElseIf Range = PeriodRange_ThisYear Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisYear
        ElseIf Range = PeriodRange_ThisYearToDate Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.ThisYearToDate
        ElseIf Range = PeriodRange_LastYear Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.LastYear
        ElseIf Range = PeriodRange_Custom Then
            Me.cbRange.EditValue = XtraUserctrlAlertDetails.Range.Custom
        End If
    End Sub

    ''' <summary>Runs the alert detail report for the chosen period and alert event.</summary>
    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        ' GEN_SQL catches its own exceptions, so the cursor is restored even when the report fails
        ' inside it.
        Me.Cursor = Cursors.WaitCursor
        GEN_SQL()
        Me.Cursor = Cursors.Default
    End Sub

#Region " Set Color "
    ''' <summary>
    ''' Focus makes the Find button text bold.
    ''' </summary>
    Private Sub cmdFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.GotFocus
        Me.cmdFind.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    End Sub
    ''' <summary>
    ''' Leaving focus restores regular weight at the same Tahoma 8.25 font, so only the weight
    ''' changes.
    ''' </summary>
    Private Sub cmdFind_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.LostFocus
        Me.cmdFind.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
    End Sub

#End Region

End Class
