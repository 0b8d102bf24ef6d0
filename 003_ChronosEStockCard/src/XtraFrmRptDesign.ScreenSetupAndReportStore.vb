' Sets up the report-design screen: one editable grid lists the user's reports and a read-only
' grid lists report relations, and the report table also gains rows for report files found in a
' folder. InitScreen runs the setup in order: layout and localization, the report list from the
' database (or an empty table with the same columns), binding through CreataLocationTableStyle,
' the relation list, then the folder scan. getreportstream and SaveReportPrivilegeToDB read and
' write the report table in the database. GetNewReportID stores an id in new_rpt_id, and
' UpdateBackToLocalList later writes that id into the local list, so it must be called first.
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmRptDesign
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds whichever view was created last. CreataLocationTableStyle sets it to the report view,
    ''' and InitScreen replaces it with the relation view when relation rows exist. Each grid keeps
    ''' the view it was given as its DataSource.
    ''' </summary>
    Dim dvLocationTable As DataView

    ''' <summary>
    ''' Relation list from the database, or an empty two-column table. The folder scan checks its
    ''' rows to decide which file names to add.
    ''' </summary>
    Private m_dsReportDefault As DataSet

    Public Sub InitScreen()

        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(GridViewDoc, GridCtrlDoc, False, False)
        Common.ApplyDefaultSkinGridView(GridViewDefault, GridCtrlDefault, False, False)

        ' The check gives True when the saved layout for this user loads, and that result is
        ' passed to the localizer. Otherwise the padding flag is cleared so that the upgrade block
        ' further down runs again.
        If LoadControlProperty(LayoutControlDocument, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule) Then
            Dim localize As clsChronosLocalization = New clsChronosLocalization(Me, True)
            localize.Localize()
        Else
            If My.Settings.UpgFrmRptDesignPad Then
                My.Settings.UpgFrmRptDesignPad = False
            End If
            Dim localize As clsChronosLocalization = New clsChronosLocalization(Me, False)
            localize.Localize()
        End If

        'Set column control property
        LoadControlProperty(GridViewDoc, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)
        LoadControlProperty(GridViewDefault, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)

        ' The padding upgrade runs only while the flag is False, then sets the flag so later calls
        ' skip it.
        If Not My.Settings.UpgFrmRptDesignPad Then
            'Upgrade padding
            clsUpgradePadding.UpgradePad(LayoutControlDocument, UPG_FROM_ORG_VERSION)

            My.Settings.UpgFrmRptDesignPad = True
        End If

        Me.m_dsReport = Common.LookupReport(GDBsetting, easyStockCtrlModule, GUser.UserID)
        ' When the lookup returns Nothing, no tables or no rows, a table is built with the same
        ' column names. This way binding and the file scan always find Tables(0) and every column
        ' named in CreataLocationTableStyle.
        If Me.m_dsReport Is Nothing OrElse Me.m_dsReport.Tables.Count <= 0 OrElse Me.m_dsReport.Tables(0).Rows.Count <= 0 Then
            Me.m_dsReport = Nothing
            Me.m_dsReport = New DataSet

            Me.m_dsReport.Tables.Add(XML_TABLE_REPORT)
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_ID)
            ' Only the report id (integer) and the two dates (DateTime) get explicit types.
            ' Columns added by name alone are String columns.
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_REPORT_ID, Type.GetType(clsUIReportParams.T_Integer_Type))
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_REPORT_NAME)
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_REPORT_TYPE)
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_CREATE_BY)
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_MODIFIED_BY)
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_CREATE_DATE, Type.GetType(clsUIReportParams.T_DateTime_Type))
            Me.m_dsReport.Tables(XML_TABLE_REPORT).Columns.Add(XML_FLD_MODIFIED_DATE, Type.GetType(clsUIReportParams.T_DateTime_Type))
        End If

        'set grid header render text
        SetGridHeaderText(GridViewDoc, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)
        LoadControlProperty(GridViewDoc, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)

        ' The grid columns are looked up by these field names, so the table must have each of them
        ' before binding.
        CreataLocationTableStyle(Me.m_dsReport)
        ' Accepting changes marks the rows of the freshly built or loaded table as unchanged.
        Me.m_dsReport.Tables(0).AcceptChanges()


        Me.m_dsReportDefault = Common.LookupReportRelation(GDBsetting, easyStockCtrlModule, GUser.UserID)
        ' The relation grid is bound, as a read-only view, only when relation rows exist.
        ' Otherwise an empty table is built and the grid is left unbound.
        If Me.m_dsReportDefault IsNot Nothing AndAlso Me.m_dsReportDefault.Tables.Count > 0 AndAlso Me.m_dsReportDefault.Tables(0).Rows.Count > 0 Then
            Dim dvManager As DataViewManager = New DataViewManager(Me.m_dsReportDefault)
            dvLocationTable = dvManager.CreateDataView(Me.m_dsReportDefault.Tables(XML_TABLE_REPORT_DEFAULT))
            dvLocationTable.AllowDelete = False
            dvLocationTable.AllowEdit = False
            dvLocationTable.AllowNew = False
            GridCtrlDefault.DataSource = dvLocationTable
            GridCtrlDefault.Focus()

            GridViewDefault.Columns(XML_FLD_REPORT_NO).Caption = "&Report No"
            GridViewDefault.Columns(XML_FLD_REPORT_DESC).Caption = "Report Name"

            LoadControlProperty(GridViewDefault, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)

        Else

            Me.m_dsReportDefault = Nothing
            Me.m_dsReportDefault = New DataSet

            ' The empty table still provides a REPORT_NO column, so the Select in the file scan
            ' has a known field to filter on.
            Me.m_dsReportDefault.Tables.Add(XML_TABLE_REPORT_DEFAULT)
            Me.m_dsReportDefault.Tables(XML_TABLE_REPORT_DEFAULT).Columns.Add(XML_FLD_REPORT_NO)
            Me.m_dsReportDefault.Tables(XML_TABLE_REPORT_DEFAULT).Columns.Add(XML_FLD_REPORT_DESC)

            SetGridHeaderText(GridViewDefault, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)
            LoadControlProperty(GridViewDefault, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)

        End If

        Me.m_dsReportDefault.Tables(0).AcceptChanges()

        ' Each file in the standard report folder that matches the pattern can become a row of the
        ' report table.
        Dim objDir As New DirectoryInfo(ProjectPath & C_PATH_SLA_STD_RPT)
        If objDir.Exists Then
            Dim objFile() As FileInfo = objDir.GetFiles(C_FILE_RPR_PATTERN)
            Dim sLastModified As String = String.Empty
            Dim strReportName As String = String.Empty
            Dim drFound() As DataRow
            For Each file As FileInfo In objFile
                Dim dr As DataRow = Nothing
                ' InStrRev gives the 1-based position of the last backslash, and Substring takes
                ' it as a 0-based start, so the backslash is dropped. For "C:\R\Sales.x" the
                ' position is 5, and Substring(5) gives "Sales.x". Split on "." then keeps only
                ' the text before the first dot, "Sales".
                strReportName = file.FullName.Substring(InStrRev(file.FullName, "\"))
                Dim arrFile() As String = strReportName.Split("."c)
                sLastModified = file.LastWriteTime.ToString(GREGORIAN_DATE_FORMAT)
                'Check duplicate report name
                drFound = Me.m_dsReportDefault.Tables(0).Select(XML_FLD_REPORT_NO & "='" & ReplaceSingleQuote(arrFile(0)) & "'")
                ' The check looks only at the relation list, matching REPORT_NO against the base
                ' name with single quotes escaped. Only names not found there are added.
                If drFound.Length = 0 Then
                    'Add new row
                    dr = Me.m_dsReport.Tables(0).NewRow
                    dr(XML_FLD_REPORT_NAME) = arrFile(0)
                    ' A table built in this method has no REPORT_DESC column, so the description
                    ' is set only when a loaded table has one.
                    If dr.Table.Columns.Contains(XML_FLD_REPORT_DESC) Then dr(XML_FLD_REPORT_DESC) = arrFile(0)
                    dr(XML_FLD_CREATE_BY) = GUser.UserID
                    ' The file's last write time, as formatted text, becomes the create date. ID
                    ' and REPORT_ID stay DBNull for file rows.
                    dr(XML_FLD_CREATE_DATE) = sLastModified
                    Me.m_dsReport.Tables(0).Rows.Add(dr)
                End If
            Next file
        End If
        ' The rows added from files are accepted, so they count as unchanged and not as pending
        ' inserts.
        Me.m_dsReport.AcceptChanges()

        LoadControlProperty(LayoutControlDocument, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)

    End Sub

    ''' <summary>
    ''' Binds the report table to the document grid as an editable view. It locks every named field
    ''' except ID and hides column 0 and the report id. The final LoadControlProperty runs after the
    ''' captions and visibility are set, so whatever it applies comes last.
    ''' </summary>
    Public Sub CreataLocationTableStyle(ByRef ds As DataSet)
        Dim dvManager As DataViewManager = New DataViewManager(ds)
        dvLocationTable = dvManager.CreateDataView(ds.Tables(XML_TABLE_REPORT))
        Dim coledit As New RepositoryItemCheckEdit
        dvLocationTable.AllowDelete = True
        dvLocationTable.AllowEdit = True
        dvLocationTable.AllowNew = True
        GridCtrlDoc.DataSource = dvLocationTable
        GridCtrlDoc.RepositoryItems.Add(coledit)
        coledit.ValueChecked = "Yes"
        coledit.ValueUnchecked = "No"
        GridViewDoc.Columns(XML_FLD_REPORT_ID).OptionsColumn.AllowEdit = False
        GridViewDoc.Columns(XML_FLD_REPORT_NAME).OptionsColumn.AllowEdit = False
        GridViewDoc.Columns(XML_FLD_REPORT_TYPE).OptionsColumn.AllowEdit = False
        GridViewDoc.Columns(XML_FLD_CREATE_BY).OptionsColumn.AllowEdit = False
        GridViewDoc.Columns(XML_FLD_MODIFIED_BY).OptionsColumn.AllowEdit = False
        GridViewDoc.Columns(XML_FLD_CREATE_DATE).OptionsColumn.AllowEdit = False
        GridViewDoc.Columns(XML_FLD_MODIFIED_DATE).OptionsColumn.AllowEdit = False

        ' Column 0 is hidden by position. In the table built by InitScreen that column is ID; for
        ' a loaded table it depends on the column order.
        GridViewDoc.Columns(0).Visible = False
        GridViewDoc.Columns(XML_FLD_REPORT_ID).Visible = False
        GridCtrlDoc.Focus()

        GridViewDoc.Columns(XML_FLD_ID).Caption = ""
        GridViewDoc.Columns(XML_FLD_REPORT_ID).Caption = "&Report No"
        GridViewDoc.Columns(XML_FLD_REPORT_NAME).Caption = "Report Name"
        GridViewDoc.Columns(XML_FLD_REPORT_TYPE).Caption = "Report Type"
        GridViewDoc.Columns(XML_FLD_CREATE_BY).Caption = "Read"
        GridViewDoc.Columns(XML_FLD_MODIFIED_BY).Caption = "Write"
        GridViewDoc.Columns(XML_FLD_CREATE_DATE).Caption = "Create By"
        GridViewDoc.Columns(XML_FLD_MODIFIED_DATE).Caption = "Create Date"

        LoadControlProperty(GridViewDoc, eStockCardUserForms.REPORT_DESIGN_DOCUMENT, GUser.UserID, easyStockCtrlModule)
    End Sub

    ''' <summary>
    ''' Counts the rows with this id in the report table. Only when there is at least one does it
    ''' fetch the bytes through MyReportGetData. Otherwise it shows an error and returns Nothing,
    ''' which callers must handle.
    ''' </summary>
    Public Function getreportstream(ByVal id As Long) As MemoryStream

        Dim objAdapter As New SqlDataAdapter
        Dim intRecCnt As Integer

        GDBsetting.OpenDB()

        objAdapter.SelectCommand = New SqlCommand
        objAdapter.SelectCommand.Connection = GDBsetting.DBConnection
        objAdapter.SelectCommand.CommandType = CommandType.Text
        objAdapter.SelectCommand.CommandText = "select count(*) from " & CONS_R_TABLE & " where id =  " & id & ""

        intRecCnt = 0
        intRecCnt = CInt(objAdapter.SelectCommand.ExecuteScalar())

        GDBsetting.CloseDB()
        objAdapter.Dispose()

        If intRecCnt > 0 Then

            Dim bytesdata() As Byte
            Dim ms As MemoryStream
            bytesdata = MyReportGetData(id)
            ' A MemoryStream built over the byte array starts at position 0 and cannot grow.
            ms = New MemoryStream(bytesdata)
            Return ms
        Else
            XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NO_RECORD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Replaces the privilege row for newid: its rows are deleted, then one is inserted. Returns False
    ''' only when that insert affects no rows.
    ''' </summary>
    Private Function SaveReportPrivilegeToDB(ByVal objdb As DBsetting, ByVal newid As Long, ByVal iRead As Integer) As Boolean

        Dim objCmd As New SqlCommand
        Dim row_affacted As Integer


        objdb.OpenDB()

        'create SQL statement
        objCmd.CommandType = CommandType.Text
        objCmd.Connection = objdb.DBConnection
        ' Only the rows for newid are cleared; other reports keep their rows.
        objCmd.CommandText = "delete " & CONS_R_TABLE & " where id = @id"
        objCmd.Parameters.AddWithValue("@id", newid)
        ' The delete uses the @id parameter, while the insert text embeds newid and iRead
        ' directly. The parameter stays attached to the command but the insert does not refer to
        ' it.
        objCmd.ExecuteNonQuery()

        objCmd.CommandText = "insert into " & CONS_R_TABLE & " ( ID,XML_READ ) values ( " & newid & ", " & iRead & ")"
        row_affacted = objCmd.ExecuteNonQuery()

        ' "commit" or "rollback" is sent as a plain text command on the same connection. The
        ' connection is closed on both paths, and only the zero-row path returns False.
        If row_affacted > 0 Then

            'commit record status here
            objCmd.CommandText = "commit"
            objCmd.ExecuteNonQuery()
            objdb.CloseDB()
            objCmd.Dispose()

        Else

            'rollback record status here
            objCmd.CommandText = "rollback"
            objCmd.ExecuteNonQuery()
            objdb.CloseDB()
            objCmd.Dispose()
            objCmd = Nothing
            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Despite the name, this only stores the value in new_rpt_id, and the ByRef argument is left
    ''' unchanged. UpdateBackToLocalList reads that field for both Add and Update.
    ''' </summary>
    Public Sub GetNewReportID(ByRef newRptID As Long)

        Me.new_rpt_id = newRptID

    End Sub

    ''' <summary>
    ''' The m_dsReport parameter hides the form field of the same name. A mode other than "Add" or
    ''' "Update" changes nothing, and id is used only in Update mode.
    ''' </summary>
    Public Sub UpdateBackToLocalList(ByVal mode As String, ByRef m_dsReport As DataSet, Optional ByRef id As Integer = 0, Optional ByRef ReportType As String = "")

        Try
            'Update data row from database save data and backup to local list
            If m_dsReport IsNot Nothing AndAlso m_dsReport.Tables.Count > 0 Then
                If mode = "Add" Then
                    Dim newRow As DataRow = m_dsReport.Tables(0).NewRow()
                    ' The new row's ID comes from a database lookup keyed on "STD" and the
                    ' designer's report name. REPORT_ID comes from the stored new_rpt_id.
                    newRow(XML_FLD_ID) = Common.GetIDValue(GDBsetting, "STD", rptDesign.ReportName, easyStockCtrlModule) 'Using STD number for Standard View
                    newRow(XML_FLD_REPORT_ID) = new_rpt_id.ToString
                    newRow(XML_FLD_REPORT_TYPE) = ReportType
                    newRow(XML_FLD_REPORT_NAME) = rptDesign.txtReportName.Text
                    newRow(XML_FLD_CREATE_BY) = GUser.UserID
                    newRow(XML_FLD_CREATE_DATE) = Now.ToString(GREGORIAN_DATE_FORMAT)
                    m_dsReport.Tables(0).Rows.Add(newRow)
                    ' The list is accepted right away, so the added row counts as unchanged.
                    m_dsReport.AcceptChanges()
                ElseIf mode = "Update" Then
                    ' The filter compares ID to the number without quotes, so with the default id
                    ' of 0 it matches rows whose ID is 0. Only the first matching row is updated,
                    ' because of Exit For.
                    Dim dataList() As DataRow = m_dsReport.Tables(0).Select(XML_FLD_ID & "=" & CStr(id))
                    If dataList.Length > 0 Then
                        For Each dataRow As DataRow In dataList
                            If dataRow.RowState <> DataRowState.Deleted Then
                                dataRow(XML_FLD_MODIFIED_DATE) = Now.ToString(GREGORIAN_DATE_FORMAT)
                                dataRow(XML_FLD_MODIFIED_BY) = GUser.UserID
                                dataRow(XML_FLD_REPORT_ID) = new_rpt_id.ToString
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Catch Ex As System.NullReferenceException
            ' Only a NullReferenceException, such as from an unset rptDesign, is caught and shown.
            ' Any other exception passes to the caller.
            MessageBox.Show(Ex.Message)
        End Try

    End Sub

End Class
