' Moves document layouts and document assignments between this screen's grids and the database.
' m_dsMaster holds the assigned documents: RemoveDoc puts the selected documents back into the
' document list (m_dsReport), and SaveCmd turns the table's pending deletes, edits and additions
' into relation records. It then saves them in one call and accepts the changes only when that
' call reports success. SaveLayoutToDb writes a designed layout as a named template, and
' cmdNew_Click opens each selected document in its own designer window.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraReports.UI
Imports eStockCardCustomReport
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class XtraFrmRptDesign
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Assigned documents, one row per document, with columns SDOCNAME, SDOCUMENTTYPE,
    ''' SDOCUMENTTYPEID, SDOCUMENTTYPEID_OLD and SVIEWBY. SaveCmd and RemoveDoc read it without a
    ''' null check, so LoadDocumentTobeAssign or other loading code must have created it first.
    ''' </summary>
    Dim m_dsMaster As DataSet
    ''' <summary>
    ''' Edit mode passed to each SaveCommandHandler this form creates; cmdNew_Click sets it to
    ''' "New".
    ''' </summary>
    Dim m_sViewType As String

    ''' <summary>
    ''' Returns True only when the insert reports affected rows. A name already used by this company
    ''' skips the insert and leaves resultValue at 0, so the call returns False and nothing is
    ''' written.
    ''' </summary>
    Private Function SaveLayoutToDb(ByVal report As ReportDocument, ByVal rpt_name As String) As Boolean
        Dim resultValue As Integer
        Dim memStream As New MemoryStream
        ' The layout is serialized to memory first, so its bytes can be bound to the @img
        ' parameter.
        report.SaveLayout(memStream) '\\\\\\ save layout to stream
        Dim length As Long = RetrieveStreamLength(memStream) '\\\\\ caculate stream length
        Dim cmd As New SqlCommand
        DBConnect.OpenDB()
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBConnect.DBConnection
        Dim cmdCheck As New SqlCommand
        cmdCheck.Connection = DBConnect.DBConnection
        cmdCheck.CommandType = CommandType.Text
        ' Templates are unique per name within a company, so the count looks at both sTempName and
        ' nCompanyID.
        cmdCheck.CommandText = "select count(*) from tcfcReportTemplate where sTempName='" & ReplaceSingleQuote(rpt_name) & "' and nCompanyID=" & CompanyId & ""
        Dim iCnt As Integer = 0
        iCnt = cmdCheck.ExecuteScalar()
        If iCnt <= 0 Then
            ' The temporary table exists only for this connection's session; each branch below
            ' drops it or closes the connection.
            cmd.CommandText = "CREATE TABLE #tmp_blob(  " & _
                                                        "[index]  INT IDENTITY(0, 1) NOT FOR REPLICATION NOT NULL,  " & _
                                                        "blob_content image )"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "INSERT INTO tcfcReportTemplate(img,sTempName,sCreateById,dCreateDate,nCompanyID) " _
                 & "VALUES(@img,'" & ReplaceSingleQuote(rpt_name) & "'," _
                 & "'" & ReplaceSingleQuote(User.UserID) & "'," _
                 & "'" & Now() & "'," & CompanyId & ")"
            ' The layout bytes go in as an Image parameter, unlike the text values, which are
            ' concatenated into the statement.
            cmd.Parameters.Add("@img", SqlDbType.Image).Value = memStream.ToArray()
            resultValue = cmd.ExecuteNonQuery()
            If resultValue = -1 Then
                cmd.CommandText = "DROP TABLE #tmp_blob"
                DBConnect.CloseDB()
                cmd.Dispose()
                cmd = Nothing
            Else
                cmd.CommandText = "DROP TABLE #tmp_blob"
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                DBConnect.CloseDB()
            End If
        Else
            DBConnect.CloseDB()
            cmdCheck.Dispose()
            cmd.Dispose()
            cmdCheck = Nothing
            cmd = Nothing
        End If
        ' All paths reach here, so the memory stream is closed whether or not a row was inserted.
        memStream.Close()
        Return resultValue > 0
    End Function

    ''' <summary>
    ''' Queues one relation record per changed row, in this order: deleted, modified, added. It then
    ''' saves them all with a single docLib.Save call.
    ''' </summary>
    Private Sub SaveCmd()
        Me.Cursor = Cursors.WaitCursor
        Dim docLib As New clsDocumentLibrary(DBConnect)
        If Me.m_dsMaster.HasChanges Then
            ' Deleted rows can only be read through their Original version, which is why the reads
            ' below pass DataRowVersion.Original.
            If Me.m_dsMaster.Tables.Count > 0 AndAlso Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Deleted) IsNot Nothing Then
                If Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                    For Each row As DataRow In Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Deleted).Rows
                        Dim relRecord As New clsDocumentLibrary.DocumentRelTable
                        relRecord.strDocName = row("SDOCNAME", DataRowVersion.Original).ToString()
                        relRecord.intCompanyID = CompanyId
                        relRecord.strDocType = row("SDOCUMENTTYPEID", DataRowVersion.Original).ToString()
                        ' The type stored in the relation is the option id looked up from the
                        ' row's SDOCUMENTTYPE value, so it replaces the SDOCUMENTTYPEID assigned
                        ' just above.
                        relRecord.strDocType = Common.GetIDValue(DBConnect, "SELECT nOptionID FROM tCmSystemOption WHERE sGroupTitle='DOCUMENT_TYPE' AND nOptionValue='", row("SDOCUMENTTYPE", DataRowVersion.Original).ToString, CompanyId)
                        relRecord.strType = DataSetOperation.Delete
                        docLib.AddDocumentRelationTable(relRecord)
                    Next
                End If
            End If
            If Me.m_dsMaster.Tables.Count > 0 AndAlso Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Modified) IsNot Nothing Then
                If Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Modified).Rows.Count > 0 Then
                    For Each row As DataRow In Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Modified).Rows
                        Dim relRecord As New clsDocumentLibrary.DocumentRelTable
                        relRecord.intCompanyID = CompanyId
                        relRecord.strDocName = row("SDOCNAME").ToString()
                        relRecord.strDocType = row("SDOCUMENTTYPEID").ToString()
                        ' An edited row with a type id is saved as an added relation. One whose
                        ' type id was cleared is saved as a delete against the type held in
                        ' SDOCUMENTTYPEID_OLD.
                        If row("SDOCUMENTTYPEID").ToString.Trim <> "" Then
                            relRecord.strType = DataSetOperation.Added
                            relRecord.strDocType = Common.GetIDValue(DBConnect, "SELECT nOptionID FROM tCmSystemOption WHERE sGroupTitle='DOCUMENT_TYPE' AND nOptionValue='", row("SDOCUMENTTYPE").ToString, CompanyId)
                        Else
                            relRecord.strType = DataSetOperation.Delete
                            relRecord.strDocType = Common.GetIDValue(DBConnect, "SELECT nOptionID FROM tCmSystemOption WHERE sGroupTitle='DOCUMENT_TYPE' AND nOptionValue='", row("SDOCUMENTTYPEID_OLD").ToString, CompanyId)
                        End If

                        docLib.AddDocumentRelationTable(relRecord)
                    Next
                End If
            End If
            If Me.m_dsMaster.Tables.Count > 0 AndAlso Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Added) IsNot Nothing Then
                If Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                    For Each row As DataRow In Me.m_dsMaster.Tables(0).GetChanges(DataRowState.Added).Rows
                        Dim relRecord As New clsDocumentLibrary.DocumentRelTable
                        relRecord.intCompanyID = CompanyId
                        relRecord.strDocType = row("SDOCUMENTTYPEID").ToString()
                        ' For new rows, strDocName carries the document's id looked up by name in
                        ' tci_Document, not the name itself.
                        relRecord.strDocName = Common.GetIDValue(DBConnect, "SELECT COALESCE(nDocID,0) FROM tci_Document WHERE sDocName='", row("SDOCNAME").ToString, CompanyId)
                        relRecord.strType = DataSetOperation.Added
                        docLib.AddDocumentRelationTable(relRecord)
                    Next
                End If
            End If
        End If
        If Me.m_dsMaster.HasChanges Then
            Dim strResult As String
            strResult = docLib.Save()
            ' On failure or lock the changes stay pending, so the same rows are queued again on
            ' the next call.
            If strResult = XtraFrmReportDesigner.m_SaveFailed Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf strResult = XtraFrmReportDesigner.m_Locked Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Me.Cursor = Cursors.Default
                Exit Sub
            ElseIf strResult = DataSetOperation.Added Then
                ' Only the Added result accepts the changes; any other result returns without a
                ' message and keeps them pending.
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.m_dsMaster.AcceptChanges()
                Me.Cursor = Cursors.Default
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Takes the selected documents out of the document grid. If a matching assigned row has a
    ''' type, a rebuilt row goes back into the document list, and the assigned row's SVIEWBY is
    ''' copied from the selected row.
    ''' </summary>
    Private Sub RemoveDoc()
        Dim i As Integer
        If Me.GridViewDoc.GetSelectedRows Is Nothing Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        If Me.GridViewDoc.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        ' The DataRows are collected before any removal, because removing rows from m_dsReport
        ' changes the grid's row handles.
        Dim selRows() As Integer = Me.GridViewDoc.GetSelectedRows
        Dim delRows(selRows.Length - 1) As DataRow
        For i = 0 To selRows.Length - 1
            delRows(i) = Me.GridViewDoc.GetDataRow(selRows(i))
        Next
        For i = 0 To delRows.Length - 1
            Dim rowDel As DataRow

            rowDel = delRows(i)

            ' Only the first live assigned row with the same trimmed name is handled; Exit For
            ' below stops the search.
            For Each row As DataRow In Me.m_dsMaster.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then
                    If row("SDOCNAME").ToString.Trim = rowDel("SDOCNAME").ToString.Trim Then
                        ' Rows with an empty type id get no entry back in the document list, but
                        ' still receive SVIEWBY and are removed from the grid.
                        If row("SDOCUMENTTYPEID").ToString.Trim <> "" Then
                            Dim bHardCopy As Boolean = IsHardCopyReport(row("SDOCUMENTTYPE").ToString)
                            If bHardCopy = False Then
                                Dim removedDoc As String = row("SDOCNAME").ToString()
                                Dim dsRemoveDoc As DataSet = Common.GetRemovedDocumentBackToGridList(DBConnect, CompanyId, User.UserID, removedDoc)
                                Dim rowRemoveDoc As DataRow = Me.m_dsReport.Tables(0).NewRow

                                rowRemoveDoc("SDOCNAME") = row("SDOCNAME")
                                rowRemoveDoc("SDOCUMENTTYPE") = row("SDOCUMENTTYPE")

                                ' When the lookup returns several rows, each overwrites the same
                                ' fields, so the last row's values remain.
                                For Each row2 As DataRow In dsRemoveDoc.Tables(0).Rows

                                    rowRemoveDoc("NOLDDOCID") = row2("NOLDDOCID")
                                    rowRemoveDoc("SDESCS") = row2("SDESCS")
                                    rowRemoveDoc("SDOCUMENTIDNAME") = row2("SDOCUMENTIDNAME")
                                    rowRemoveDoc("DCREATEDATE") = row2("DCREATEDATE")
                                    rowRemoveDoc("DMODIFYDATE") = row2("DMODIFYDATE")
                                    rowRemoveDoc("SIMAGETYPE") = row2("SIMAGETYPE")
                                Next
                                Me.m_dsReport.Tables(0).Rows.Add(rowRemoveDoc)
                                rowRemoveDoc = Nothing
                            Else
                                ' A file-based (hard copy) template takes its date from the
                                ' template file in the Reports folder instead of a database
                                ' lookup.
                                Dim rowRemoveDoc As DataRow = Me.m_dsReport.Tables(0).NewRow

                                rowRemoveDoc("SDOCNAME") = row("SDOCNAME")
                                rowRemoveDoc("SDOCTYPEID") = row("SDOCUMENTTYPE")

                                Dim oDirectory As New DirectoryInfo(AppPath & "\Reports")
                                Dim oFiles As FileInfo() = oDirectory.GetFiles("*.*")
                                Dim oFile As FileInfo
                                For Each oFile In oFiles
                                    ' InStrRev gives the 1-based position of the last backslash,
                                    ' which as a 0-based Substring start is the first character of
                                    ' the file name.
                                    Dim fileName As String = oFile.FullName.Substring(InStrRev(oFile.FullName, "\"))
                                    Dim fileNameParts() As String = fileName.Split(CChar("."))
                                    ' Only the part before the first dot is compared, so
                                    ' "Invoice.repx" and "Invoice.old.txt" both match "Invoice".
                                    ' The last matching file fills the two columns.
                                    If row("SDOCNAME").ToString = fileNameParts(0) Then
                                        Dim WriteTime As String = oFile.LastWriteTime.ToString(DateTimeFormat)
                                        rowRemoveDoc("SDOCTYPEVER") = User.UserID
                                        rowRemoveDoc("SDOCTYPEDATE") = WriteTime
                                    End If
                                Next
                                Me.m_dsReport.Tables(0).Rows.Add(rowRemoveDoc)
                                rowRemoveDoc = Nothing
                            End If
                        End If

                        row("SVIEWBY") = rowDel("SVIEWBY").ToString()
                        Exit For
                    End If
                End If
            Next
            ' The selected row leaves the document list whether or not a matching assigned row was
            ' found.
            Me.m_dsReport.Tables(0).Rows.Remove(rowDel)
        Next
    End Sub

    ''' <summary>
    ''' Opens one designer window per selected row. Each save handler gets mode "New", so saving
    ''' creates a new layout. A failure on one row shows its message and the loop continues with the
    ''' next row.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        m_sViewType = "New"

        If Me.GridViewDoc.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        For i As Integer = 0 To Me.GridViewDoc.GetSelectedRows.Length - 1
            Dim rowView As DataRow
            Try
                rowView = Me.GridViewDoc.GetDataRow(Me.GridViewDoc.GetSelectedRows(i))
                Me.Cursor = Cursors.WaitCursor
                ' A file-based template is loaded from Reports\<name>.repx, and the document's
                ' name serves both as its tag and as the save handler's report name.
                If IsHardCopyReport(rowView("SDOCUMENTTYPE").ToString()) = True Then
                    Dim relose_name As String = rowView("SDOCNAME").ToString()
                    Dim frmRptDesign As New XtraFrmReportDesigner
                    Dim designPanel As XRDesignPanel = frmRptDesign.XrDesignPanel1
                    designPanel.AddCommandHandler(New SaveCommandHandler(designPanel, m_sViewType, relose_name, 0, 0, m_dsReport))
                    designPanel.AddCommandHandler(New CloseButton(designPanel))
                    Dim report As New ReportDocument
                    report.LoadLayout(AppPath & "\Reports\" & relose_name & ".repx")
                    report.Tag = relose_name
                    Dim pre As New clsPreviewSetting
                    pre.ReturnSourceForDocumentDesign(report.Tag.ToString, report)
                    designPanel.OpenReport(report)
                    frmRptDesign.Show()
                    frmRptDesign.WindowState = FormWindowState.Maximized
                    frmRptDesign.StartPosition = FormStartPosition.CenterScreen
                ElseIf rowView("SDOCNAME").ToString <> "" Then
                    ' Here SDOCNAME is read as the stored layout's numeric id; a name that is not
                    ' a number throws and is reported by the Catch.
                    Dim nID As Long = CLng(rowView("SDOCNAME").ToString)
                    Me.report_type = rowView("SDOCUMENTTYPE").ToString
                    Me.Cursor = Cursors.WaitCursor
                    Dim stream As MemoryStream = getreportstream(nID)
                    Dim report As New ReportDocument()
                    report.LoadLayout(stream)
                    ' The document type becomes the tag, which ReturnSourceForDocumentDesign reads
                    ' to choose the report's data source.
                    report.Tag = Me.report_type
                    Dim pre As New clsPreviewSetting
                    pre.ReturnSourceForDocumentDesign(report.Tag.ToString, report)
                    Dim frmRptDesign As New XtraFrmReportDesigner
                    Dim designPanel As XRDesignPanel = frmRptDesign.XrDesignPanel1
                    designPanel.AddCommandHandler(New SaveCommandHandler(designPanel, m_sViewType, report_type, 0, 0, m_dsReport))
                    designPanel.AddCommandHandler(New CloseButton(designPanel))
                    designPanel.OpenReport(report)
                    frmRptDesign.Show()
                    frmRptDesign.WindowState = FormWindowState.Maximized
                    frmRptDesign.StartPosition = FormStartPosition.CenterScreen
                Else
                    XtraMessageBox.Show(Me.DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NO_RECORD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If

            Catch ex As Exception
                XtraMessageBox.Show(ex.Message)
            End Try
        Next

        ' The cursor is reset only once all rows have been tried, so it stays a wait cursor while
        ' the windows open.
        Me.Cursor = Cursors.Default
    End Sub

End Class
