' Manages a report-design form: it opens stored report layouts in a designer window, deletes and
' previews reports, moves assigned documents back into the report list, and handles closing and
' saving. Every selected row is treated as one of two kinds. A "hard copy" is a report file in the
' report folder whose base name equals the document name. Any other report is loaded as a stream
' by its ID. IsHardCopyReport makes this decision for each path, and the grid handlers use it to
' route double-clicks and to enable or disable buttons. Removals and returned documents are
' applied to the first table of m_dsReport.
Imports System.IO
Imports clsMigrationTools.clsTools
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner

Partial Public Class XtraFrmRptDesign
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the design data whose pending changes decide, when the user closes the form, whether
    ''' to ask about discarding, saving or cancelling.
    ''' </summary>
    Dim m_dsDesign As DataSet
    ''' <summary>
    ''' Set in cmdModify_Click and passed to every SaveCommandHandler it builds.
    ''' </summary>
    Dim D_ID As String

    '---for document modification

    Private Sub cmdModify_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModify.Click
        D_ID = gs_RPT_DSGN_REPORTS

        If GridViewDoc.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Each selected row opens its own designer window. A row with a blank document name shows
        ' an error instead, and the loop moves on to the next row.
        For i As Integer = 0 To GridViewDoc.GetSelectedRows.Length - 1

            Dim r As DataRow = GridViewDoc.GetDataRow(GridViewDoc.GetSelectedRows(i))
            If r(clsRPTD_Tbl.DOC_NAME).ToString <> "" Then
                Dim _rptid As Long = CLng(r(clsRPTD_Tbl.ID).ToString)
                Dim _docname As String = r(clsRPTD_Tbl.DOC_NAME).ToString
                '---set report id, Key
                original_rpt_id = _rptid
                ' original_rpt_id and original_id are overwritten for each row, so after the loop
                ' they hold the values of the last row with a non-blank name.
                original_id = CInt(r(clsRPTD_Tbl.Key))

                ' The wait cursor is set for each row but restored only once, after the whole loop
                ' ends.
                Me.Cursor = Cursors.WaitCursor

                Try

                    Dim s As Stream = getreportstream(_rptid)
                    Dim _report As New ReportDocument
                    _report.LoadLayout(s)

                    ' The document name travels in Tag and is read back as the first argument to
                    ' ReturnSourceForDocumentDesign.
                    _report.Tag = _docname

                    Dim pSetting As New clsPreviewSetting
                    pSetting.ReturnSourceForDocumentDesign(_report.Tag.ToString, _report)

                    Dim Design As New XtraFrmReportDesigner
                    Dim DesignPanel As XRDesignPanel = Design.XrDesignPanel1

                    ' The handlers are added before OpenReport, so the designer's commands are
                    ' handled by SaveCommandHandler (given this row's report ID and key plus
                    ' m_dsReport) and by CloseButton.
                    DesignPanel.AddCommandHandler(New SaveCommandHandler(DesignPanel, D_ID, "", original_rpt_id, original_id, m_dsReport))
                    DesignPanel.AddCommandHandler(New CloseButton(DesignPanel))
                    DesignPanel.OpenReport(_report)
                    Design.Show()
                    Design.WindowState = FormWindowState.Maximized
                    Design.StartPosition = FormStartPosition.CenterScreen
                Catch ex As Exception
                    ' A failure in one row is reported, and the remaining selected rows are still
                    ' processed.
                    XtraMessageBox.Show(ex.Message)
                End Try
            Else
                XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NO_RECORD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Next
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemove.Click
        Dim bln As Boolean

        If GridViewDoc.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The default button is No (Button2), so pressing Enter cancels the removal.
        If XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_REMOVE_REPORT, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try

            Dim Cmd As String = String.Empty
            Dim Arr As New ArrayList

            For i As Integer = 0 To GridViewDoc.GetSelectedRows.Length - 1

                Dim r As DataRow = GridViewDoc.GetDataRow(GridViewDoc.GetSelectedRows(i))
                Me.Cursor = Cursors.WaitCursor
                ' Rows with a blank document name are skipped without any message.
                If r(clsRPTD_Tbl.DOC_NAME).ToString <> "" Then
                    Dim _rptid As Long = CLng(r(clsRPTD_Tbl.ID).ToString)
                    Cmd = r(clsRPTD_Tbl.DOC_NAME).ToString.Trim
                    bln = DeleteReport(DBsetting, _rptid, AppUserKey)
                    Dim iRow As Integer = GetRptCatetory(_rptid)
                    ' Arr is never cleared, so it collects the name of every report deleted so far
                    ' in this click. Each later row therefore searches again for all earlier
                    ' names. Rows already marked deleted are not returned by Select, so they are
                    ' not deleted twice.
                    If bln Then Arr.Add(Cmd)

                    If Arr.Count > 0 Then
                        For Cnt As Integer = 0 To Arr.Count - 1
                            ' Each stored name goes through SPrintUnitSymbol before it is placed
                            ' in the LIKE filter. Matching rows are only marked Deleted in
                            ' m_dsReport and stay pending until changes are accepted.
                            Dim d() As DataRow = m_dsReport.Tables(0).Select(clsRPTD_Tbl.DOC_NAME & " LIKE '" & SPrintUnitSymbol(Arr(Cnt).ToString) & "'")
                            If d.Length > 0 Then
                                For Each dRow As DataRow In d
                                    dRow.Delete()
                                Next
                            End If
                        Next
                    End If
                    ' A result message is shown for each row processed, so removing three reports
                    ' shows three messages.
                    If bln = False Then
                        XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_REPORT_REMOVE_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_REPORT_REMOVE_SUCCESSFULL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Next

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopy.Click
        CopyDocument(Me, Nothing)
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPreview.Click

        If GridViewDoc.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try

            For i As Integer = 0 To GridViewDoc.GetSelectedRows.Length - 1
                Dim _report As New ReportDocument
                Me.Cursor = Cursors.WaitCursor
                Dim r As DataRow = GridViewDoc.GetDataRow(GridViewDoc.GetSelectedRows(i))
                Dim v_IsHardCopy As Boolean = IsHardCopyReport(r(clsRPT_Tbl.DOC_NAME).ToString)

                If v_IsHardCopy Then
                    Dim s_name As String = r(clsRPT_Tbl.DOC_NAME).ToString
                    ' The file path is the report folder, the separator, the document name and
                    ' RPT_FILE_EXT. For example, a folder "C:\Rpt" and name "Sales" give "C:\Rpt"
                    ' + separator + "Sales" + extension.
                    _report.LoadLayout(gs_RPT_FILE_Path & DIR_SEPERATOR & s_name & RPT_FILE_EXT)
                    _report.ShowPreview(LookAndFeel)
                Else
                    ' Stored reports with a blank name are skipped, and no preview opens for them.
                    If r(clsRPTD_Tbl.DOC_NAME).ToString <> "" Then
                        Dim rptid As Long = CLng(r(clsRPTD_Tbl.ID).ToString)
                        Dim s As Stream = getreportstream(rptid)
                        _report.LoadLayout(s)
                        _report.ShowPreview(LookAndFeel)
                    End If
                End If

            Next

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#Region "Object.method[Close form]"
    Public Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        ' The same button either closes the tab through MainForm or saves, depending on which
        ' resource text it currently shows. Any other text does nothing.
        If cmdClose.Text = My.Resources.String_COM_cmdClose2_Text Then
            MainForm.XtraTabControlMain_CloseButtonClick(Me, e)
        ElseIf cmdClose.Text = My.Resources.String_COM_cmdSave2_Text Then
            Save_Click()
        End If
    End Sub
#End Region


#Region "Object.Method[Save data]"
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Save_Click()
    End Sub

#End Region

    Private Sub cmdAssignDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAssignDoc.Click
        LoadDocumentTobeAssign()
    End Sub


    Private Sub cmdRemovedoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemovedoc.Click
        RemoveAssignDocument()
    End Sub

    Private Sub RemoveAssignDocument()

        ' The selection is checked for Nothing and for zero length before any row is read.
        If GridViewDefault.GetSelectedRows Is Nothing OrElse GridViewDefault.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        For i As Integer = 0 To GridViewDefault.GetSelectedRows.Length - 1

            Dim r As DataRow = GridViewDefault.GetDataRow(GridViewDefault.GetSelectedRows(i))
            ' For every selected row with a non-blank name, a new row is added to the first table
            ' of m_dsReport. That new row carries the document name and report code, and the
            ' source row's name is then cleared.
            If r(clsRPTD_Tbl.DOC_NAME).ToString.Trim() <> String.Empty Then
                Dim v_IsHardCopy As Boolean = IsHardCopyReport(r(clsRPTD_Tbl.DOC_NAME).ToString)
                If v_IsHardCopy = False Then
                    Dim docName As String = r(clsRPTD_Tbl.DOC_NAME).ToString()
                    Dim iDs As DataSet = Common.GetRemovedDocumentBackToGridList(DBsetting, AppUserKey, UserInfo.UserID, docName)
                    Dim row As DataRow = m_dsReport.Tables(0).NewRow()
                    row(clsRPTD_Tbl.DOC_NAME) = r(clsRPTD_Tbl.DOC_NAME)
                    row(clsRPTD_Tbl.RPT_CODE) = r(clsRPTD_Tbl.RPT_CODE)

                    ' Every row of iDs writes the same fields of the single new row, so the values
                    ' of the last row win. If iDs has no rows, only the name and code are filled.
                    For Each dr As DataRow In iDs.Tables(0).Rows
                        row(clsRPT_ITEM_Tbl.ITEM_CODE) = dr(clsITM_Tbl.ITM_CODE)
                        row(clsITM_Tbl.ITM_NAME) = dr(clsITM_Tbl.ITM_NAME)
                        row(clsQSC_Tbl.QSC_CODE) = dr(clsQSC_Tbl.QSC_CODE)
                        row(clsQSC_TRN_Tbl.QSC_TRN_DATE) = dr(clsQSC_TRN_Tbl.QSC_TRN_DATE)
                        row(clsQSC_TRN_Tbl.QSC_OPNBLN_qty) = dr(clsQSC_TRN_Tbl.QSC_OPNBLN_qty)
                        row(clsQSC_TRN_Tbl.QSC_OPNBLN_UTY_CODE) = dr(clsQSC_TRN_Tbl.QSC_OPNBLN_UTY_CODE)
                    Next

                    m_dsReport.Tables(0).Rows.Add(row)
                    row = Nothing
                ElseIf v_IsHardCopy Then
                    Dim row As DataRow = m_dsReport.Tables(0).NewRow()
                    row(clsRPTD_Tbl.DOC_NAME) = r(clsRPTD_Tbl.DOC_NAME)
                    row(clsRPTD_Tbl.RPT_CODE) = r(clsRPTD_Tbl.RPT_CODE)

                    ' The folder is scanned for a file whose base name matches this document. Its
                    ' last write time, formatted with gs_DIS_FORMAT_DATETIME, becomes the create
                    ' date, and the current user becomes the creator.
                    Dim d As DirectoryInfo = New DirectoryInfo(gs_RPT_FILE_Path & DIR_SEPERATOR)
                    Dim Files As FileInfo() = d.GetFiles(ResDet.str_textReport)
                    Dim File As FileInfo

                    For Each File In Files
                        ' InStrRev gives the 1-based position of the last separator, which works
                        ' as a 0-based start just past it. For "C:\r\Sales.repx" it returns 5, and
                        ' Substring(5) gives "Sales.repx".
                        Dim File_name As String = File.FullName.Substring(InStrRev(File.FullName, DIR_SEPERATOR))
                        ' substrings(0) is the text before the first dot, so "Sales.v2.repx" is
                        ' compared as "Sales".
                        Dim substrings() As String = File_name.Split(CChar("."))
                        If r(clsRPT_Tbl.DOC_NAME).ToString = substrings(0) Then
                            Dim myFILE_Time As String = File.LastWriteTime.ToString(gs_DIS_FORMAT_DATETIME)
                            row(clsQSC_TRN_Tbl.QSC_TRN_CREATE_BY) = UserInfo.UserID
                            row(clsQSC_TRN_Tbl.QSC_TRN_CREATE_DATE) = myFILE_Time
                        End If
                    Next

                    m_dsReport.Tables(0).Rows.Add(row)
                    row = Nothing
                End If
            End If

            ' The source row's name is cleared even when the row was skipped. A row with an empty
            ' name fails the blank check on any later removal.
            r(clsRPTD_Tbl.DOC_NAME) = String.Empty
            r = Nothing
        Next

    End Sub

    Private Sub XtraFrmRptDesign_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
    End Sub

    ''' <summary>
    ''' Delaring event when form is closing.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub XtraFrmRptDesign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' All three controls are disconnected before unsaved changes are checked, so this happens
        ' even when the user then cancels the close.
        Disconnect(GridViewDoc, DS_RPT_DESIGN_REPORTS, UserInfo.UserID, AppUserKey)
        Disconnect(GridViewDefault, DS_RPT_DESIGN_REPORTS, UserInfo.UserID, AppUserKey)
        Disconnect(LayoutControlDocument, DS_RPT_DESIGN_REPORTS, UserInfo.UserID, AppUserKey)

        ' Only a close started by the user can prompt. Closes for any other reason always proceed.
        If e.CloseReason = CloseReason.UserClosing Then
            If m_dsDesign.HasChanges() Then
                ' Yes saves and then closes. No closes and discards the changes. Cancel keeps the
                ' form open.
                Dim answer As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If answer = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf answer = Windows.Forms.DialogResult.Yes Then
                    Save_Click()
                End If
            Else
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If
    End Sub


    Private Sub XtraFrmRptDesign_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Function IsHardCopyReport(ByVal doc_name As String) As Boolean
        ' The folder is listed again on every call, and the grid handlers call this once per
        ' selected row.
        Dim directory As DirectoryInfo = New DirectoryInfo(gs_RPT_FILE_Path & DIR_SEPERATOR)
        Dim myFiles As FileInfo() = directory.GetFiles(ResDet.str_textReport)
        Dim myFile As FileInfo
        For Each myFile In myFiles
            Dim File_name As String = myFile.FullName.Substring(InStrRev(myFile.FullName, DIR_SEPERATOR))
            Dim substrings() As String = File_name.Split(CChar("."))
            ' The comparison is an exact match on the text before the first dot. The function
            ' returns True at the first match and False when no file matches or the folder has no
            ' matching files.
            If doc_name = substrings(0) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub GridCtrlDoc_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridCtrlDoc.MouseDoubleClick
        Dim p As New System.Drawing.Point(e.X, e.Y)
        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridViewDoc.CalcHitInfo(p)

        ' Negative handles, such as group rows or empty space, are ignored. The cursor is still
        ' reset afterwards.
        If hitInfo.RowHandle >= 0 Then
            Me.Cursor = Cursors.WaitCursor
            Dim r As DataRow = GridViewDoc.GetDataRow(hitInfo.RowHandle)
            Dim v_IsHardCopy As Boolean = IsHardCopyReport(r(clsRPT_Tbl.DOC_NAME).ToString)

            If v_IsHardCopy = False Then
                ' cmdModify_Click opens every selected row, not only the row that was
                ' double-clicked.
                cmdModify_Click(Me, Nothing)
            Else
                ' A hard-copy document cannot be modified directly, so a double-click on one goes
                ' to the copy routine instead.
                CopyDocument(Me, Nothing)
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GridViewDoc_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewDoc.FocusedRowChanged

        If e.FocusedRowHandle >= 0 Then

            ' The buttons are set once for each selected row, so the kind of the last selected row
            ' decides their final state. A hard copy disables both Modify and Remove.
            For i As Integer = 0 To GridViewDoc.GetSelectedRows.Length - 1

                Dim r As DataRow = GridViewDoc.GetDataRow(GridViewDoc.GetSelectedRows(i))
                Dim v_IsHardCopy As Boolean = IsHardCopyReport(r(clsRPT_Tbl.DOC_NAME).ToString)

                If v_IsHardCopy = True Then
                    cmdModify.Enabled = False
                    cmdRemove.Enabled = False
                Else
                    cmdModify.Enabled = True
                    cmdRemove.Enabled = True
                End If
            Next
        End If

    End Sub
End Class
