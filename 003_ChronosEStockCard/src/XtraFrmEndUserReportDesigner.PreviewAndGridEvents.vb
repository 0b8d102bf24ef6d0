' Previews or opens report layouts listed in a grid of report records. Rows of the template report
' type load a layout file from the design template folder, while other rows load a layout stream
' fetched by report id. The preview button shows every selected row in turn, and a double-click
' opens one row in a separate designer form with save and close command handlers attached. Focus
' changes enable or disable the modify and remove buttons by report type.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.IO
Partial Public Class XtraFrmEndUserReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode handed to the save handler; the double-click path sets it to MODE_EDIT before building
    ''' that handler.
    ''' </summary>
    Private report_mode As String


#Region "Version 3.5"


    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ' An empty selection stops here with an error message, so nothing below runs.
        If gv.GetSelectedRows().Length = 0 Then
            XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Each selected row gets its own ReportDocument and its own preview window.
        For i As Integer = 0 To gv.GetSelectedRows().Length - 1
            Dim r As DataRow
            Dim rp As New ReportDocument()
            Me.Cursor = Cursors.WaitCursor
            r = gv.GetDataRow(gv.GetSelectedRows()(i))
            ' A non-empty old_rpt_id picks the stored-layout path, but the lookup key is taken
            ' from report_id. A row that matches neither branch is skipped without a message.
            If (r.Item(TN.old_rpt_id).ToString() <> "") Then
                Dim rptid As Long = CLng(r.Item(CN.report_id).ToString())
                Dim previemReportData As MemoryStream = getreportstream(rptid)
                rp.LoadLayout(previemReportData)
                rp.ShowPreview(Me.LookAndFeel)
            ElseIf (r.Item(CN.report_type).ToString() = ReportType.FromEmerge3_cs) Then
                Dim code_with_no_ext As String = r.Item(CN.report_file_name).ToString
                ' The path is REPORT_PATH, then FOLDER_DESIGN_TEMPLATE, then the stored file name
                ' with ".repx" appended.
                rp.LoadLayout(C.REPORT_PATH + FOLDER_DESIGN_TEMPLATE & code_with_no_ext & ".repx")
                rp.ShowPreview(Me.LookAndFeel)
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub gv_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gv.FocusedRowChanged
        ' A negative handle is not a data row, so the button state is left as it was.
        If e.FocusedRowHandle >= 0 Then
            ' Each iteration overwrites the button state, so the last selected row decides it. For
            ' example, selecting a template row and then a stored row leaves both buttons enabled.
            For i As Integer = 0 To gv.GetSelectedRows().Length - 1
                Dim r As DataRow
                r = gv.GetDataRow(gv.GetSelectedRows()(i))
                If (r.Item(CN.report_type).ToString() = ReportType.FromEmerge3_cs) Then
                    Me.cmdModify.Enabled = False
                    Me.cmdRemove.Enabled = False
                Else
                    Me.cmdModify.Enabled = True
                    Me.cmdRemove.Enabled = True
                End If
            Next
        End If
    End Sub

    Private Sub gc_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gc.MouseDoubleClick
        Dim view As GridView = CType(gv, GridView)
        ' CalcHitInfo maps the click point to a row handle. Clicks on headers, group rows or empty
        ' space give a negative handle and open nothing.
        Dim hi As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If hi.RowHandle >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            Dim r As DataRow = gv.GetDataRow(hi.RowHandle)
            If (r.Item(CN.report_type).ToString() = ReportType.FromEmerge3_cs) Then
                report_mode = XtraFrmEndUserReportDesigner.MODE_EDIT
                Dim code_with_no_ext As String = r.Item(CN.report_file_name).ToString
                Dim frmReportDesigner As New XtraFrmReportDesigner()
                Dim designPanel As XRDesignPanel = frmReportDesigner.XrDesignPanel1
                ' Template rows give the save handler a file name and zero ids. Stored rows give
                ' it an empty name and their record ids.
                designPanel.AddCommandHandler(New SaveCommandHandler(designPanel, report_mode, code_with_no_ext, 0, 0, m_dsReport))
                designPanel.AddCommandHandler(New CloseButton(designPanel))
                designPanel.OpenReport(C.REPORT_PATH + FOLDER_DESIGN_TEMPLATE & code_with_no_ext & C.REPORT_EXT)
                frmReportDesigner.Show()
                frmReportDesigner.WindowState = FormWindowState.Maximized
                frmReportDesigner.StartPosition = FormStartPosition.CenterScreen
            Else
                report_mode = XtraFrmEndUserReportDesigner.MODE_EDIT
                ' A row without a report_id cannot be fetched, so an error is shown instead.
                If r.Item(CN.report_id).ToString() <> "" Then
                    Dim selectedID As Long = CType(r.Item(CN.report_id).ToString(), Long)
                    ' These form fields are updated first, because the save handler below is built
                    ' from them.
                    original_rpt_id = selectedID
                    original_id = CType(r.Item(CN.id), Integer)
                    ' A failure while fetching or loading the layout is shown as a message, and no
                    ' designer form opens.
                    Try
                        Dim readreportdata As MemoryStream = getreportstream(selectedID)
                        Dim rp As New ReportDocument()
                        rp.LoadLayout(readreportdata)

                        Dim frmReportDesigner As New XtraFrmReportDesigner()
                        Dim designPanel As XRDesignPanel = frmReportDesigner.XrDesignPanel1

                        designPanel.AddCommandHandler(New SaveCommandHandler(designPanel, report_mode, "", original_rpt_id, original_id, m_dsReport))
                        designPanel.AddCommandHandler(New CloseButton(designPanel))
                        designPanel.OpenReport(rp)
                        frmReportDesigner.Show()
                        frmReportDesigner.WindowState = FormWindowState.Maximized
                        frmReportDesigner.StartPosition = FormStartPosition.CenterScreen
                    Catch ex As System.Exception
                        XtraMessageBox.Show(ex.Message)
                    End Try
                Else
                    XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NO_RECORD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
        ' The wait cursor is reset on every path that sets it.
        Me.Cursor = Cursors.Default
    End Sub


#End Region
End Class
