' Loads a report into the grid and restores the user's saved grid layout, then saves that layout
' again whenever a column is moved or resized. RunReportHR005 has clsReports.GetAuditTrail fill a
' new DataSet and binds the grid to that set's first table. FormatReportgridViewHR005 then applies
' layout and column formatting keyed by user and database. On load the control is skinned, its
' combos and report tree are filled, and the report named by m_strCaption is run. When
' m_blnSecondLoad is set, the report named by m_strPrevCaption is opened as well.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Partial Public Class XtraUserctrlGC : Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Declaration "
    Private m_clsReport As clsReports
    Private CustomizeValues As Boolean
    Private m_strCaption As String
    ''' <summary>
    ''' Set before load to take the second-load path in XtraUserctrlGC_Load, which clears it once it
    ''' has been used.
    ''' </summary>
    Private m_blnSecondLoad As Boolean
    Private m_strPrevCaption As String
    Private m_gv As GridView
#End Region

    Public Sub RunReportHR005(ByRef m_strMasterwhereclause As String)
        ' Clearing the columns first lets PopulateColumns build them from the new table rather
        ' than keep the previous report's columns.
        gv.Columns.Clear()
        m_dsReport = Nothing
        m_dsReport = New DataSet
        m_clsReport = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            m_clsReport.GetAuditTrail(G_SeriesName, G_DBName, m_dsReport, m_strMasterwhereclause, "", -1)
        Else
            m_clsReport.GetAuditTrail(G_SeriesName, G_DBName, m_dsReport, m_strMasterwhereclause, "", -1)
        End If

        ' Leaving here keeps the old data source bound, but its columns are already cleared.
        If m_dsReport Is Nothing Then Exit Sub
        If m_dsReport.Tables.Count = 0 Then Exit Sub

        Dim m_dvReport As DataView
        Dim m_dvmReport As New DataViewManager(m_dsReport)
        ' Only the first table is shown; any other tables in the set are not bound.
        m_dvReport = m_dvmReport.CreateDataView(m_dsReport.Tables(0))
        gc.DataSource = m_dvReport
        gv.PopulateColumns(m_dsReport.Tables(0))
        FormatReportgridViewHR005(gv)

    End Sub

    Public Sub FormatReportgridViewHR005(ByRef maingridview As GridView)

        ' The key column is hidden after the saved layout loads, so a stored layout cannot show it
        ' again.
        LoadGridViewLayout(maingridview, "eStock2.Form", G_User.UserID, G_DBName)

        If maingridview.Columns(m_keyCode) IsNot Nothing Then
            maingridview.Columns(m_keyCode).Visible = False
            maingridview.Columns(m_keyCode).OptionsColumn.ShowInCustomizationForm = False
        End If

        FormatGridViewColumns(maingridview, "eStock2.Form", G_User.UserID, G_DBName)

    End Sub

    ''' <summary>
    ''' Goes through each grid row and removes one trailing CHAR_ZERO from non-blank values in the
    ''' named column, writing the result back to the row's DataRow. A four-character value ending in
    ''' CHAR_ZERO becomes three characters. If the column is missing, nothing changes.
    ''' </summary>
    Private Sub RemoveTrailingZero(ByRef strColumnName As String)
        Dim intStart As Integer = 0
        For N As Integer = intStart To gv.RowCount - 1
            If gv.Columns(strColumnName) IsNot Nothing Then
                If Common.GetString(gv.GetRowCellValue(N, strColumnName)).Trim <> "" Then
                    Dim originalValue As String = gv.GetRowCellValue(N, strColumnName).ToString()
                    If originalValue.EndsWith(CHAR_ZERO) Then
                        Dim newValue As String = originalValue.Remove(originalValue.Length - 1)
                        gv.GetDataRow(N).Item(strColumnName) = newValue
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub gv_DragObjectDrop(sender As Object, e As DevExpress.XtraGrid.Views.Base.DragObjectDropEventArgs)
        ' Only column drags save the layout, not drags of other grid objects.
        If TypeOf e.DragObject Is GridColumn Then
            SaveLayout()
        End If
    End Sub

    Private Sub gv_ColumnWidthChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs)
        If TypeOf e.Column Is GridColumn Then
            SaveLayout()
        End If
    End Sub

    Private Sub XtraUserctrlGC_Load(sender As Object, e As EventArgs)
        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(gv, gc, False, False)
        Common.ApplyModuleRelatedFontColor(lblRemark, True, True)

        If m_gv IsNot Nothing Then
            Common.ApplyDefaultSkinGridView(m_gv, Nothing, False, False)
        End If

        AddHandler gv.DragObjectDrop, AddressOf gv_DragObjectDrop
        AddHandler gv.ColumnWidthChanged, AddressOf gv_ColumnWidthChanged
        ' The combos list enum members. Only the payment combo gets a default selection.
        cbRange.Properties.Items.AddEnum(GetType(Range))
        DateUtil.GetImageComboBoxEditText(cbRange)
        cbPayment.Properties.Items.AddEnum(GetType(Payment))
        DateUtil.GetImageComboBoxEditText(cbPayment)
        cbPayment.SelectedIndex = 0
        m_clsReport = New clsReports
        FormReport = False
        ' The tab's report tree: the reports of its module that the user may use.
        Dim errMsg As String = String.Empty
        TVReportInfo(errMsg)
        If CustomizeValues Then
            CustomizeFilterDisplay(m_strReportType, CustomizeValues, True)
        End If
        If m_blnSecondLoad Then
            ' These three export listings keep the current group caption and enable the preview
            ' panel after the reports run. Other reports enable the panel first and get a
            ' REPORT_FMT_TITLE_NAME caption.
            If m_strReportType = REPORT_EXPORT_IMPORT_LISTING_ST17_18 Or m_strReportType = REPORT_EXPORT_LISTING_LATEST_ST17_ST18 Or m_strReportType = REPORT_EXPORT_LISTING_LATEST_ST16 Then
                RunPrivateReport(m_strCaption)
                MenuReportClick(m_strPrevCaption)
                G_frmMain.EnableReportPreviewPanel()
            Else
                G_frmMain.EnableReportPreviewPanel()
                NavBarControl.ActiveGroup.Caption = m_strCaption & REPORT_FMT_TITLE_NAME
                RunPrivateReport(m_strCaption)
                MenuReportClick(m_strPrevCaption)
            End If
        Else
            NavBarControl.ActiveGroup.Caption = m_strCaption & REPORT_NAME
            RunPrivateReport(m_strCaption)
        End If
        ' Clearing the flag sends the next load down the first-load path.
        m_blnSecondLoad = False
    End Sub

End Class
