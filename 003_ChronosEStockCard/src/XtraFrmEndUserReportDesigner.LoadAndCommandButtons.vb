' Lets users pick a report in a grid and open it in a report designer window to create or modify
' it, delete it, or change whether it is shared. On load, every .repx file in the "General Report"
' folder under gv_sReportSavingLocation becomes a row in m_dsReport, and that dataset is also
' handed to each designer's SaveCommandHandler. The create and modify buttons store a mode string
' in sDesignID, load the layout for each selected row, and open one non-modal
' XtraFrmReportDesigner per row with a save handler and a close handler attached. The remove
' button and shared_per edits go through the database and then update m_dsReport or the grid row.
Imports System.IO

Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmEndUserReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode tag passed to each SaveCommandHandler: "ENDUSRCREATE" from cmdCreate or "ENDUSRMODIFY"
    ''' from cmdModify; cmdRemove leaves it as it is.
    ''' </summary>
    Dim sDesignID As String

    ''' <summary>
    ''' Form Load event. Initializes form components and assign data;
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub evt_XtraFrmEndUserReportDesigner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'ss0002 Application skin initialization
        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(Me.gv)


        ' InitScreen runs before the file scan so that the file rows are added to m_dsReport after
        ' the form is set up.
        InitScreen()

        ' GetFiles throws if this folder does not exist, and there is no Try here, so the
        ' exception leaves the load handler.
        Dim dirInfo As New System.IO.DirectoryInfo(gv_sReportSavingLocation & "\" & "General Report\")
        Dim Files() As FileInfo
        Files = dirInfo.GetFiles("*.repx")
        Dim iFlNm As Integer = 0
        Dim iPos As Integer
        Dim fName As String
        Dim DateTime As String
        Dim fNm() As String
        Dim fNam As String
        For Each fl As FileInfo In Files
            Dim row As DataRow = Nothing
            ' Each .repx file becomes one row in the first table of m_dsReport.
            row = m_dsReport.Tables(0).NewRow
            ' InStrRev gives the 1-based position of the last backslash, and Substring reads that
            ' number as a 0-based start, so only the text after the backslash is kept; for
            ' "...\General Report\Sales.Q1.repx" fName is "Sales.Q1.repx".
            fName = fl.FullName.Substring(InStrRev(fl.FullName, "\"))
            fNam = fName
            ' Splitting on every dot and keeping element 0 cuts the name at its first dot, so
            ' "Sales.Q1.repx" becomes "Sales", not "Sales.Q1".
            fNm = fNam.Split(".")
            ' The file's last write time, formatted with the user's date format, is shown as the
            ' shared date.
            DateTime = fl.LastWriteTime.ToString(gc_sUserCurrentDateFormat)
            row.Item("report_name") = fNm(0)
            row.Item("report_desc") = fNm(0)
            row.Item("user_id") = gv_User.UserID
            row.Item("shared_date") = DateTime
            ' Rows read from files are always marked shared and get rpt_id "0"; report_id is not
            ' set on them.
            row.Item("shared_per") = "Y"
            row.Item("rpt_id") = "0"
            m_dsReport.Tables(0).Rows.Add(row)
            ' AcceptChanges makes each added row Unchanged and gives it an Original version, which
            ' gv_CellValueChanged reads when it reverts shared_per.
            m_dsReport.AcceptChanges()
        Next
        ' Runs after the file rows are added; the layout control and the grid view use separate
        ' screen constants.
        Call General_KeepColumnData(Me.lycMain, Constant.scn.End_User_Report_Designer, gv_User.UserID, gv_Company)
        Call General_KeepColumnData(Me.gv, Constant.scn.End_User_Report_Designer_Parameter, gv_User.UserID, gv_Company)
    End Sub

    ''' <summary>
    ''' Create report handler
    ''' </summary>
    ''' <param name="sender">Event sender object</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub cmdCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        sDesignID = "ENDUSRCREATE"
        ' At least one grid row must be selected, or an error is shown and nothing opens.
        If gv.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Each selected row has its own Try, so an error on one row shows its message and the loop
        ' moves on to the next row.
        For i = 0 To gv.GetSelectedRows.Length - 1
            Try

                Dim dr As DataRow = gv.GetDataRow(gv.GetSelectedRows(i))
                ' Any row with a non-empty rpt_id takes this branch, which loads the layout from
                ' the stored report by report_id.
                If dr.Item("rpt_id").ToString <> "" Then
                    ' Assigning the string to a Long uses VB's implicit conversion; a non-numeric
                    ' report_id throws, and the Catch below handles it.
                    Dim rpt_id_repx As Long = dr.Item("report_id").ToString
                    ' report_type is set per row before the handler is built, so each designer
                    ' gets the objective of its own row.
                    report_type = dr.Item("report_objective").ToString
                    Me.Cursor = Cursors.WaitCursor
                    ' The layout comes as a stream from getreportstream and is loaded into a
                    ' ReportDocument before OpenReport.
                    Dim ms As MemoryStream = getreportstream(rpt_id_repx) 'get the file stream from reportdetail table
                    Dim rpt As ReportDocument = New ReportDocument
                    rpt.LoadLayout(ms) ' load the the stream before put it into the designer

                    Dim ReportDesigner As New XtraFrmReportDesigner
                    With ReportDesigner.XrDesignPanel1
                        ' In create mode the fourth argument is report_type and both id arguments
                        ' are 0.
                        .AddCommandHandler(New SaveCommandHandler(ReportDesigner.XrDesignPanel1, sDesignID, report_type, 0, 0, m_dsReport)) 'Add our savecommand with saving repx file
                        .AddCommandHandler(New CloseButton(ReportDesigner.XrDesignPanel1)) 'Add our close command

                        .OpenReport(rpt)
                        ' Show is non-modal, so the loop keeps going and several selected rows
                        ' open several designer windows at once.
                        ReportDesigner.Show()
                        ReportDesigner.WindowState = FormWindowState.Maximized
                        ReportDesigner.StartPosition = FormStartPosition.CenterScreen
                    End With
                ElseIf dr.Item("rpt_id").ToString = "SA" Then
                    Dim report_name = ""
                    Me.Cursor = Cursors.WaitCursor

                    report_name = dr.Item("report_name").ToString
                    Dim ReportDesigner As New XtraFrmReportDesigner
                    With ReportDesigner.XrDesignPanel1
                        .AddCommandHandler(New SaveCommandHandler(ReportDesigner.XrDesignPanel1, sDesignID, report_name, 0, 0, m_dsReport)) 'Add our savecommand
                        .AddCommandHandler(New CloseButton(ReportDesigner.XrDesignPanel1)) 'Add our close command

                        ' This path opens the .repx by file name from the same "General Report"
                        ' folder that the load handler scans.
                        .OpenReport(gv_sReportSavingLocation & "\" & "General Report\" & report_name & ".repx")
                        ReportDesigner.Show()
                        ReportDesigner.WindowState = FormWindowState.Maximized
                        ReportDesigner.StartPosition = FormStartPosition.CenterScreen
                    End With

                Else
                    ' A row with an empty rpt_id has no stored layout, so the user is told and no
                    ' designer opens.
                    XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NO_RECORD, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message)
            End Try

        Next i

        ' The wait cursor is set inside the loop for each row and reset once here after all rows.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Modify report handler. 
    ''' </summary>
    ''' <param name="sender">Event sender object</param>
    ''' <param name="e">Event aregument</param>
    ''' <remarks></remarks>
    Private Sub cmdModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        sDesignID = "ENDUSRMODIFY"
        If gv.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Unlike cmdCreate, the Try is inside the empty-rpt_id check, so the not-found message is
        ' shown outside the exception handling.
        For i = 0 To gv.GetSelectedRows.Length - 1
            Dim dr As DataRow = gv.GetDataRow(gv.GetSelectedRows(i))
            If dr.Item("rpt_id").ToString <> "" Then
                Me.Cursor = Cursors.WaitCursor

                Try
                    Dim rpt_id As Long = dr.Item("report_id").ToString
                    ' original_rpt_id and original_id are set from the current row just before the
                    ' save handler is built, which passes both ids for this row into the handler.
                    original_rpt_id = rpt_id
                    original_id = dr.Item("rpt_id")

                    Dim ms As MemoryStream = getreportstream(rpt_id)
                    Dim rpt As ReportDocument = New ReportDocument
                    rpt.LoadLayout(ms)

                    Dim ReportDesigner As New XtraFrmReportDesigner
                    With ReportDesigner.XrDesignPanel1
                        ' In modify mode the fourth argument is empty and the two original ids go
                        ' to the handler.
                        .AddCommandHandler(New SaveCommandHandler(ReportDesigner.XrDesignPanel1, sDesignID, "", original_rpt_id, original_id, m_dsReport))
                        .AddCommandHandler(New CloseButton(ReportDesigner.XrDesignPanel1))
                        .OpenReport(rpt)
                        ReportDesigner.Show()
                        ReportDesigner.WindowState = FormWindowState.Maximized
                        ReportDesigner.StartPosition = FormStartPosition.CenterScreen
                    End With
                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message)
                End Try
            Else
                XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NO_RECORD, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
        Next i

        ' Resets the cursor after the loop, even if a row failed.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Remove report handler
    ''' </summary>
    ''' <param name="sender">Event sender object</param>
    ''' <param name="e">Event arguments</param>
    ''' <remarks></remarks>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If gv.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The confirmation defaults to No (Button2); choosing No leaves everything unchanged.
        If XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_REMOVE_REPORT, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' A single Try covers the whole loop, so an exception on one row stops the rows after it
        ' from being processed.
        Try
            Dim strParam As String = String.Empty
            Dim relist As New ArrayList
            For i = 0 To gv.GetSelectedRows.Length - 1
                Dim dtRow As DataRow = gv.GetDataRow(gv.GetSelectedRows(i))
                Me.Cursor = Cursors.WaitCursor
                If dtRow.Item("rpt_id").ToString <> "" Then
                    Dim Rpt_id As Long = dtRow.Item("report_id").ToString
                    strParam = dtRow.Item("report_name").ToString.Trim
                    ' The database request for this report_id is sent first; its Boolean result
                    ' only chooses which message is shown.
                    Dim blnSuccess As Boolean = GEN_SendDOReportDesignRequest(gc_objLEDBConnection, Rpt_id, gv_Company)
                    Dim Rpt_id1 As Integer = ReportDesign_GetRptID(Rpt_id)
                    ' relist keeps every name removed so far in this click, and each pass filters
                    ' m_dsReport again for all of them.
                    relist.Add(strParam)
                    If relist.Count > 0 Then
                        For K = 0 To relist.Count - 1
                            ' The name goes through FixSingleQuotes before it is placed inside the
                            ' quoted filter string; every row with that report_name is matched,
                            ' not just the selected one.
                            Dim ary() As System.Data.DataRow = m_dsReport.Tables(0).Select("report_name='" & FixSingleQuotes(relist.Item(K).ToString) & "'")
                            If ary.Length > 0 Then
                                For Each row As DataRow In ary
                                    ' Delete marks the row as Deleted without AcceptChanges;
                                    ' Select skips Deleted rows, so names repeated from earlier
                                    ' passes match nothing new.
                                    row.Delete()
                                Next
                            End If
                        Next
                    End If

                    ' The local rows are deleted whether or not the database request succeeded;
                    ' blnSuccess only picks the failure or success message.
                    If Not blnSuccess Then
                        XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_REPORT_REMOVE_FAIL, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                    Else
                        XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_REPORT_REMOVE_SUCCESSFULL, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                    End If
                End If
            Next i
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handle CellValueChanged to update shared_per field
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        ' Only edits to the shared_per column are handled; other columns only reach the cursor
        ' reset at the end.
        If e.Column Is gv.Columns("shared_per") Then
            If e.Value.ToString = "Y" Then

                ' Only "SA" rows are written to ss_report; "L" rows are reverted and any other
                ' rpt_id keeps the new value locally.
                If gv.GetDataRow(e.RowHandle).Item("rpt_id").ToString = "SA" Then
                    ' report_id must parse as a Long. The parse runs before the Try, so a
                    ' FormatException goes to the caller.
                    Dim rpt_id As Long = Long.Parse(gv.GetDataRow(e.RowHandle).Item("report_id").ToString)
                    Me.Cursor = Cursors.WaitCursor

                    Dim i As Integer
                    Dim sSQLCmd As New SqlClient.SqlCommand

                    Try
                        Call gc_objLEDBConnection.OpenDB()

                        'U000 SP_K0069 update shared_per in ss_report
                        sSQLCmd.CommandType = CommandType.Text
                        sSQLCmd.Connection = gc_objLEDBConnection.DBConnection
                        ' The transaction is opened with plain text commands on the same
                        ' connection, so the update and the commit or rollback must all use this
                        ' one command object.
                        sSQLCmd.CommandText = "begin transaction"
                        sSQLCmd.ExecuteNonQuery()
                        sSQLCmd.CommandText = "update ss_report set shared_per='Y' where report_id=" & CStr(rpt_id) & ""
                        i = sSQLCmd.ExecuteNonQuery()

                        ' Zero affected rows means no ss_report row has this report_id, so the
                        ' empty transaction is rolled back and a failure message is shown.
                        If i = 0 Then
                            sSQLCmd.CommandText = "rollback transaction"
                            sSQLCmd.ExecuteNonQuery()
                            gc_objLEDBConnection.CloseDB()
                            sSQLCmd.Dispose()
                            ' Setting the command to Nothing stops the Catch block from disposing
                            ' it a second time.
                            sSQLCmd = Nothing
                            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_FAIL_UPDATE_SHARED_OPTION, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

                        Else
                            ' At least one row was updated, so the transaction is committed before
                            ' the connection is closed.
                            sSQLCmd.CommandText = "commit"
                            sSQLCmd.ExecuteNonQuery()
                            sSQLCmd.Dispose()
                            gc_objLEDBConnection.CloseDB()
                            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_SUCCESS_UPDATE_SHARED_OPTION, My.Resources.Msg_Title_CFM, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                        End If
                    Catch ex As Exception
                        ' On an exception the connection is closed and the command disposed; no
                        ' rollback command is sent here.
                        gc_objLEDBConnection.CloseDB()
                        If sSQLCmd IsNot Nothing Then sSQLCmd.Dispose()
                        XtraMessageBox.Show(ex.Message)
                    End Try

                ElseIf gv.GetDataRow(e.RowHandle).Item("rpt_id").ToString = "L" Then
                    ' For "L" rows the edit is undone by copying back the Original version of
                    ' shared_per, so the row shows its value as of the last AcceptChanges.
                    gv.GetDataRow(e.RowHandle).Item("shared_per") = gv.GetDataRow(e.RowHandle).Item("shared_per", DataRowVersion.Original)
                End If
            ElseIf e.Value.ToString = "N" Then
                ' The "N" branch follows the same steps as the "Y" branch; only the value written
                ' to ss_report differs.
                If gv.GetDataRow(e.RowHandle).Item("rpt_id").ToString = "SA" Then
                    Dim rpt_id As Long = Long.Parse(gv.GetDataRow(e.RowHandle).Item("report_id").ToString)
                    Me.Cursor = Cursors.WaitCursor
                    Dim i As Integer
                    Dim sSQLCmd As New SqlClient.SqlCommand

                    Try
                        Call gc_objLEDBConnection.OpenDB()

                        'U000 SP_K0069 update shared_per in ss_report
                        sSQLCmd.CommandType = CommandType.Text
                        sSQLCmd.Connection = gc_objLEDBConnection.DBConnection
                        sSQLCmd.CommandText = "begin transaction"
                        sSQLCmd.ExecuteNonQuery()
                        ' Writes 'N' for the same report_id; zero affected rows leads to the
                        ' rollback below.
                        sSQLCmd.CommandText = "update ss_report set shared_per='N' where report_id=" & CStr(rpt_id) & ""
                        i = sSQLCmd.ExecuteNonQuery()

                        If i = 0 Then
                            sSQLCmd.CommandText = "rollback transaction"
                            sSQLCmd.ExecuteNonQuery()
                            gc_objLEDBConnection.CloseDB()
                            sSQLCmd.Dispose()
                            sSQLCmd = Nothing
                            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_FAIL_UPDATE_SHARED_OPTION, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

                        Else
                            sSQLCmd.CommandText = "commit"
                            sSQLCmd.ExecuteNonQuery()
                            sSQLCmd.Dispose()
                            gc_objLEDBConnection.CloseDB()
                            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_SUCCESS_UPDATE_SHARED_OPTION, My.Resources.Msg_Title_CFM, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                        End If
                    Catch ex As Exception
                        gc_objLEDBConnection.CloseDB()
                        If sSQLCmd IsNot Nothing Then sSQLCmd.Dispose()
                        XtraMessageBox.Show(ex.Message)
                    End Try
                ElseIf gv.GetDataRow(e.RowHandle).Item("rpt_id").ToString = "L" Then
                    ' Same revert for "L" rows as in the "Y" branch.
                    gv.GetDataRow(e.RowHandle).Item("shared_per") = gv.GetDataRow(e.RowHandle).Item("shared_per", DataRowVersion.Original)
                End If
            End If

        End If
        ' Resets the cursor for every path, including edits to other columns where it never
        ' changed.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub evt_Command_Click(ByVal c As Object, ByVal e As EventArgs) Handles cmdClose.Click
        ' Closing goes through the main form's tab close handler with this form as the sender, so
        ' the tab that holds this screen is closed there.
        Call gv_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub
End Class
