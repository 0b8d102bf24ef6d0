' Loads the user's saved report list into the grid and moves report layouts between the database
' and memory streams. InitScreen fills m_dsReport, or builds an empty Report_TB table when the
' lookup returns nothing, and then hands it to CreataLocationTableStyle. That method wraps the
' table in a DataView bound to gc and sets the grid's editing and captions. getreportstream checks
' RPT_DES_TB before loading a layout's bytes, and AddReportToDB saves a layout and registers it in
' RPT_SAV_TB. UpdateBackToLocalList copies adds and edits into the in-memory table, using the id
' stored earlier by GetNewReportID.
Imports DevExpress.XtraReports.UI
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraExport
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils


Imports DevExpress.XtraReports
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Chronos.EStockCard.User_Define_Function
Partial Public Class XtraFrmEndUserReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm


#Region "InitScreen"
    ''' <summary>
    ''' Rebuilds m_dsReport from the lookup for the current system and user, then binds it to the
    ''' grid; calling it again replaces both the dataset and the bound view.
    ''' </summary>
    Public Sub InitScreen()
        'Populate Data'
        Me.m_dsReport = Common.LookupReport(gDBSetting, gSystemID, gUserInfo.UserID)

        '----------------------------------'
        If Me.m_dsReport Is Nothing OrElse Me.m_dsReport.Tables.Count <= 0 OrElse Me.m_dsReport.Tables(0).Rows.Count <= 0 Then
            ' On a missing dataset, no tables or zero rows, an empty Report_TB is built so the
            ' grid still has a table to bind to; REPORTDATAID, SYS_ID and FOLDER are Int32 and the
            ' other columns default to String.
            Me.m_dsReport = Nothing
            Me.m_dsReport = New DataSet
            Me.m_dsReport.Tables.Add("Report_TB")
            Me.m_dsReport.Tables("Report_TB").Columns.Add("REPORT_ID")

            'Report Title'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("REPORT_TITLE")

            'ReportType'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("REPORTTYPE")

            'ReportDataids'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("REPORTDATAID", Type.GetType("System.Int32"))

            'Lock 
            Me.m_dsReport.Tables("Report_TB").Columns.Add("IS_LOCK")


            'Create Date'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("CREATE_DATE")

            'Update Date'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("UPDATE_DATE")

            'UserID'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("USER_ID")

            'SystemID'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("SYS_ID", Type.GetType("System.Int32"))

            'FolderID'
            Me.m_dsReport.Tables("Report_TB").Columns.Add("FOLDER", Type.GetType("System.Int32"))

        End If
        '----------------------------------'
        Me.CreataLocationTableStyle(Me.m_dsReport)

        ' Marks every loaded row Unchanged, so later grid edits are tracked against this baseline
        ' rather than appearing as new rows.
        Me.m_dsReport.Tables(0).AcceptChanges()

    End Sub
#End Region

#Region "CreataLocationTableStyle"
    ''' <summary>
    ''' Wraps the Report_TB table of ds in a DataView, binds it to gc and configures the gv columns.
    ''' </summary>
    Public Sub CreataLocationTableStyle(ByRef ds As System.Data.DataSet)

        '-------------------------------------------------'
        '----- Create DView ------'
        '-------------------------------------------------'
        Dim dvmLocation As DataViewManager
        dvmLocation = New DataViewManager(ds)
        ' Looks the table up by the name Report_TB, so the dataset from the lookup must use that
        ' table name as well.
        Me.m_LocationDataView = dvmLocation.CreateDataView(ds.Tables("Report_TB"))
        '-------------------------------------------------'

        '-------------------------------------------------'
        Dim repositoryCheckEdit As RepositoryItemCheckEdit
        repositoryCheckEdit = New RepositoryItemCheckEdit

        '\\ ----------------------------------'
        '// Grid Definition here
        '// ----------------------------------'
        Me.m_LocationDataView.AllowDelete = True
        ' Grid rows can be edited, added and deleted through the view; the per-column AllowEdit
        ' settings below then narrow which cells are editable.
        Me.m_LocationDataView.AllowEdit = True
        Me.m_LocationDataView.AllowNew = True

        'Set Grid Data Source'
        Me.gc.DataSource = Me.m_LocationDataView

        '// Repositories Add ----------------------------------'
        '--------------------------------------------------------------------------------------------

        Me.gc.RepositoryItems.Add(repositoryCheckEdit)
        ' The IS_LOCK column holds strings, so the check editor maps "Y" to checked and "N" to
        ' unchecked.
        repositoryCheckEdit.ValueChecked = "Y"
        repositoryCheckEdit.ValueUnchecked = "N"

        ' Audit, identity and type columns are shown but read-only, so only title, lock and folder
        ' remain editable in the grid.
        Me.gv.Columns("ORG_REPORT_TITLE").OptionsColumn.AllowEdit = False
        Me.gv.Columns("CREATE_DATE").OptionsColumn.AllowEdit = False
        Me.gv.Columns("UPDATE_DATE").OptionsColumn.AllowEdit = False
        Me.gv.Columns("USER_ID").OptionsColumn.AllowEdit = False
        Me.gv.Columns("REPORTDATAID").OptionsColumn.AllowEdit = False
        Me.gv.Columns("UPDATE_BY").OptionsColumn.AllowEdit = False
        Me.gv.Columns("REPORTTYPE").OptionsColumn.AllowEdit = False
        Me.gv.Columns("SYS_ID").OptionsColumn.AllowEdit = False
        ' Column 0 is hidden by position regardless of its name, and REPORT_ID is hidden by name.
        Me.gv.Columns(0).Visible = False
        Me.gv.Columns("REPORT_ID").Visible = False
        Me.gc.Focus()
        Me.gv.Columns("IS_LOCK").ColumnEdit = repositoryCheckEdit
        Me.gv.Columns("IS_LOCK").Caption = "Lock"
        Me.gv.Columns("REPORT_TITLE").Caption = "Report Title"
        Me.gv.Columns("REPORTTYPE").Caption = "Report Type"
        Me.gv.Columns("CREATE_DATE").Caption = "Create Date"
        Me.gv.Columns("UPDATE_DATE").Caption = "Update Date"
        Me.gv.Columns("USER_ID").Caption = "User ID"
        Me.gv.Columns("UPDATE_BY").Caption = "Update by"
        Me.gv.Columns("ORG_REPORT_TITLE").Caption = "Orig. Report Title"
        Me.gv.Columns("SYS_ID").Caption = "System"
        Me.gv.Columns("FOLDER").Caption = "Folder"
        ' Runs after the hard-coded captions, so any captions stored for this form, user and
        ' system take precedence; FormClosing saves them back.
        ShowGridLocalizeCaption(Me.gv, Me.Name.ToString, gUserInfo.UserID, gSystemID)

    End Sub
#End Region

#Region "getreportstream"
    ''' <summary>
    ''' Returns a stream over the stored layout for id, or shows an error and returns Nothing when
    ''' RPT_DES_TB has no row with that REPORT_ID, so callers must check for Nothing.
    ''' </summary>
    Public Function getreportstream(ByVal id As Long) As MemoryStream
        Dim adapter As New SqlClient.SqlDataAdapter
        Dim iRec As Integer

        ' The connection is opened and closed around the count only; GetReportImage runs after it
        ' is closed.
        gDBSetting.OpenDB()

        adapter.SelectCommand = New System.Data.SqlClient.SqlCommand
        adapter.SelectCommand.Connection = gDBSetting.DBConnection
        adapter.SelectCommand.CommandType = System.Data.CommandType.Text
        adapter.SelectCommand.CommandText = "select count(REPORT_ID) from RPT_DES_TB Where REPORT_ID = " + CStr(id) + " "

        iRec = 0
        ' The count query always returns a single integer, so CInt gives 0 when no row matches.
        iRec = CInt(adapter.SelectCommand.ExecuteScalar())

        gDBSetting.CloseDB()

        adapter.Dispose()

        If iRec > 0 Then
            Dim imagedata() As Byte
            Dim ms As MemoryStream
            imagedata = GetReportImage(id)
            ' The stream is built over the whole byte array at position 0, ready for a layout
            ' load; the caller owns and closes it.
            ms = New MemoryStream(imagedata)
            Return ms
        Else
            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NO_RECORD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If
    End Function
#End Region

#Region " Update Report Design to DB "

    ''' <summary>
    ''' Changes REPORT_ID from rid to id inside an explicit transaction and returns True only when
    ''' at least one row matched; for example, rid 5 and id 12 with one matching row commits and
    ''' returns True, while no row with 5 rolls back and returns False.
    ''' </summary>
    Private Function UpdateReportStream(ByVal cn As DBsetting, ByVal id As Long, ByVal rid As Integer) As Boolean

        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim iRec As Integer

        cmd = New System.Data.SqlClient.SqlCommand
        cn.OpenDB()
        cmd.CommandType = CommandType.Text
        cmd.Connection = cn.DBConnection
        ' The transaction is driven by text commands on the same connection, so BEGIN, UPDATE and
        ' COMMIT or ROLLBACK must all run on this one command before the connection closes.
        cmd.CommandText = "BEGIN TRAN"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE RPT_DES_TB Set REPORT_ID = " + CStr(id) + " WHERE REPORT_ID= " + CStr(rid) + " "
        iRec = cmd.ExecuteNonQuery()
        If iRec > 0 Then
            cmd.CommandText = "COMMIT TRAN"
            cmd.ExecuteNonQuery()
            cn.CloseDB()
            cmd.Dispose()
        Else
            cmd.CommandText = "ROLLBACK TRAN"
            cmd.ExecuteNonQuery()
            cn.CloseDB()
            cmd.Dispose()
            cmd = Nothing
            Return False
        End If
        Return True
    End Function

#End Region

#Region "GetNewReportID"
    ''' <summary>
    ''' Stores the id that UpdateBackToLocalList writes into REPORT_ID, so it must be called before
    ''' that method in both add and edit mode.
    ''' </summary>
    Public Sub GetNewReportID(ByRef newRptID As Long)
        Me.new_rpt_id = newRptID
    End Sub
#End Region

#Region " updateBackToLocalList"
    ''' <summary>
    ''' Mirrors a saved report into the in-memory table so the grid shows it without reloading; add
    ''' mode appends a row, edit mode updates the first non-deleted row whose REPORT_ID equals id.
    ''' </summary>
    Public Sub UpdateBackToLocalList(ByVal mode As String, ByRef m_dsReport As DataSet, Optional ByRef id As Integer = 0, Optional ByRef ReportType As String = "")
        Try

            Dim newRow As DataRow
            Dim matchingRows() As DataRow
            Dim r As DataRow
            If Not m_dsReport Is Nothing AndAlso m_dsReport.Tables.Count > 0 Then
                If mode = MODE_ADD Then

                    newRow = m_dsReport.Tables(0).NewRow()
                    ' REPORTDATAID comes from Common.GetIDValue keyed on the designer's report
                    ' name and the current system.
                    newRow("REPORTDATAID") = Common.GetIDValue(gDBSetting, "RPT_DES_TB", ReportDesigner.ReportName, gSystemID)
                    newRow("REPORT_ID") = Me.new_rpt_id.ToString
                    newRow("REPORTTYPE") = ReportType
                    newRow("REPORT_TITLE") = ReportDesigner.txtReportName.Text
                    newRow("USER_ID") = gUserInfo.UserID
                    newRow("UPDATE_DATE") = Now.ToString(YYYY_MM_DD_HH_NN_SS_DASH2)

                    newRow("SYS_ID") = SYSID_ESTOCKCARD
                    newRow("FOLDER") = FOLDER_BOTH

                    m_dsReport.Tables(0).Rows.Add(newRow)
                    ' Accepting changes at once makes the new row look loaded rather than pending,
                    ' consistent with InitScreen's baseline.
                    m_dsReport.AcceptChanges()
                ElseIf mode = MODE_EDIT Then
                    ' The filter is built from id, so id 7 gives "REPORT_ID=7"; the matching row
                    ' is then stamped with the current time, the user and the new id.
                    matchingRows = m_dsReport.Tables(0).Select("REPORT_ID=" + CStr(id))
                    If matchingRows.Length > 0 Then
                        For Each r In matchingRows
                            ' Deleted rows are skipped because reading or writing their fields
                            ' raises an error; Exit For limits the update to one row.
                            If Not r.RowState = DataRowState.Deleted Then
                                r("UPDATE_DATE") = Now.ToString(YYYY_MM_DD_HH_NN_SS_DASH2)
                                r("USER_ID") = gUserInfo.UserID
                                r("REPORT_ID") = Me.new_rpt_id.ToString
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As NullReferenceException
            ' Only NullReferenceException is caught, with its message shown; any other exception
            ' reaches the caller.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
#End Region

#Region "addReportTODB"
    ''' <summary>
    ''' Saves the layout of r to a stream, stores it through SaveReportImage to get an id, and
    ''' inserts a RPT_SAV_TB row for it; the result is True only when that insert commits and
    ''' otherwise stays at the default False.
    ''' </summary>
    Private Function AddReportToDB(ByVal r As ReportDocument, ByVal ReportTitle As String) As Boolean
        Dim Imagestream As New MemoryStream
        Dim rowcount As Integer
        Dim id As Long

        r.SaveLayout(Imagestream)
        'stream to binary'

        id = SaveReportImage(Imagestream)

        Dim cmd As New SqlClient.SqlCommand

        gDBSetting.OpenDB()
        cmd.CommandType = CommandType.Text
        cmd.Connection = gDBSetting.DBConnection

        Dim iCommand As New System.Data.SqlClient.SqlCommand
        iCommand.Connection = gDBSetting.DBConnection
        iCommand.CommandType = CommandType.Text
        ' Counts active ('*') rows with the same title, user and system, so a duplicate title for
        ' this user and system skips the insert.
        iCommand.CommandText = "SELECT COUNT('A')  FROM RPT_SAV_TB WHERE REPORT_TITLE = @REPORT_TITLE AND USER_ID = @USER_ID AND SYS_ID = " & gSystemID & " AND ACTIVE = '*'"
        ' Nothing is replaced by an empty string so the parameter always carries a value.
        iCommand.Parameters.AddWithValue("@REPORT_TITLE", If(ReportTitle, ""))
        iCommand.Parameters.AddWithValue("@USER_ID", If(gUserInfo.UserID, ""))

        rowcount = 0
        rowcount = CInt(iCommand.ExecuteScalar())
        If rowcount <= 0 Then
            cmd.CommandText = "BEGIN TRAN"
            cmd.ExecuteNonQuery()

            Dim isql As String = "INSERT INTO RPT_SAV_TB(REPORT_ID, REPORT_TITLE, USER_ID, CREATE_DATE, SYS_ID, FOLDER, ACTIVE) VALUES " + _
                       "(" + CStr(id) + ",@REPORT_TITLE,@USER_ID,@CREATE_DATE," + CStr(gSystemID) + "," + CStr(1) + ",'*')"

            cmd.CommandText = isql
            cmd.Parameters.AddWithValue("@REPORT_TITLE", If(ReportTitle, ""))
            cmd.Parameters.AddWithValue("@USER_ID", If(gUserInfo.UserID, ""))
            ' CREATE_DATE is sent as the current time converted to text in the current culture.
            cmd.Parameters.AddWithValue("@CREATE_DATE", CStr(Now))
            'insert ID'
            rowcount = cmd.ExecuteNonQuery()

            ' Only a -1 result from the insert rolls back; any other count commits and sets the
            ' result to True.
            If rowcount = -1 Then
                cmd.CommandText = "ROLLBACK TRAN"
                cmd.ExecuteNonQuery()
                gDBSetting.CloseDB()
                cmd.Dispose()
                cmd = Nothing
            Else
                'Commit transcation'
                cmd.Parameters.Clear()
                ' Parameters are cleared so the COMMIT command runs with no leftover insert
                ' parameters.
                cmd.CommandText = "COMMIT TRAN"
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                gDBSetting.CloseDB()
                AddReportToDB = True
            End If

        Else
            ' When a duplicate exists, nothing is inserted and the function returns False after
            ' releasing both commands.
            gDBSetting.CloseDB()
            iCommand.Dispose()
            cmd.Dispose()
            iCommand = Nothing
            cmd = Nothing
        End If

        ' The layout stream is closed on both the insert and duplicate paths once the database
        ' work is done.
        Imagestream.Close()

    End Function
#End Region

#Region "Close Event"

    Private Sub XtraFrmEndUserReportDesigner_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    ''' <summary>
    ''' Grid captions are saved only when the grid has rows, while the layout control captions are
    ''' saved on every close.
    ''' </summary>
    Private Sub XtraFrmEndUserReportDesigner_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Me.gv.RowCount > 0 Then
            SaveToGridLocalizeCaption(Me.gv, Me.Name.ToString, gUserInfo.UserID, gSystemID)
        End If

        SaveToLayoutLocalizeCaption(Me.lycMain, Me.Name.ToString, gUserInfo.UserID, gSystemID)
    End Sub

#End Region

#Region "Declare"
    ''' <summary>
    ''' Holds the view bound to gc; CreataLocationTableStyle replaces it on each call.
    ''' </summary>
    Private m_LocationDataView As DataView
    '// These are all the fields
    'Share Variable'

#End Region


End Class
