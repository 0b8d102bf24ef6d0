' Shows a modal dialog where the user picks a file from disk. The file's bytes are stored through
' SaveImage, and the file is listed as a row in the attachment table carried by a
' CheckAttachmentInfo, next to rows the caller already supplied. Callers use the shared
' AddAttachment, which passes the info in, shows the form and returns the property when the dialog
' closes. The DataTable inside that info is the state shared by the caller, the grid's DataView
' and every add and remove method. Load builds the table and grid columns first, restores the
' saved layout, then applies the transaction status; closing saves the layout again.
Imports System.Text
Imports Chronos.eStockCardBusiness
Imports Chronos.eStockCardBusiness.Common
Imports Chronos.eStockCardBusiness.General
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports DevExpress.XtraEditors


Partial Public Class XtraFrmAddAttachment

    ''' <summary>
    ''' Must be set before the form loads, because Load and CreateTableStyleForAttachment read
    ''' objAttachmentInfo, its TxnStatus and its dtAttachment without checking the object itself for
    ''' Nothing.
    ''' </summary>
    Public Property AttachmentInfo() As CheckAttachmentInfo
        Get
            Return objAttachmentInfo
        End Get
        Set(ByVal value As CheckAttachmentInfo)
            objAttachmentInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever AttachmentInfo holds after the dialog closes, so it carries the rows added
    ''' or deleted while the dialog was open. No dialog result is checked, so closing with the OK
    ''' button or the window's close box returns the same way.
    ''' </summary>
    Public Shared Function AddAttachment(ByVal _AttachInfo As CheckAttachmentInfo) As CheckAttachmentInfo

        Dim objfrmAttach As New XtraFrmAddAttachment
        objfrmAttach.StartPosition = FormStartPosition.CenterScreen
        objfrmAttach.Text = rm.GetString("Cap_Txn_Attachment_AddNew")
        objfrmAttach.WindowState = System.Windows.Forms.FormWindowState.Normal
        ' Assigned before ShowDialog because the Load handler, which runs during ShowDialog,
        ' builds the grid from this object.
        objfrmAttach.AttachmentInfo = _AttachInfo
        objfrmAttach.ShowDialog()
        ' Reading the property after Dispose still works because AttachmentInfo only reads a field
        ' and touches no control.
        objfrmAttach.Dispose()
        Return objfrmAttach.AttachmentInfo

    End Function

    ''' <summary>
    ''' Only closes the form: each add or remove has already changed the shared attachment table, so
    ''' there is nothing left to commit here.
    ''' </summary>
    Private Sub cmdOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOkay.Click
        Me.Close()
    End Sub

    Protected Function VerifyInput() As Integer
        Dim iResult As Integer = 0

        Return iResult
    End Function

    ''' <summary>
    ''' If the box holds text that is not an existing file, the error is shown and the file dialog
    ''' does not open at all. An empty box opens the dialog directly.
    ''' </summary>
    Private Sub txtBrowse_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBrowse.ButtonClick
        If txtBrowse.Text.ToString.Trim <> String.Empty Then
            If Not IsValidPath(txtBrowse.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("Msg_PathNotExist"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        Dim objFileDialog As New OpenFileDialog
        Dim lresult As DialogResult
        objFileDialog.Multiselect = False
        ' Seeding FileName with the current path makes the dialog start at the file already
        ' chosen.
        objFileDialog.FileName = txtBrowse.Text.Trim
        lresult = objFileDialog.ShowDialog

        If lresult = System.Windows.Forms.DialogResult.OK Then
            Try
                txtBrowse.Text = objFileDialog.FileName
            Catch ex As System.UnauthorizedAccessException
            Catch ex As AccessViolationException
            End Try
        End If
        objFileDialog.Dispose()
    End Sub
    ''' <summary>
    ''' Only files count: FileExists returns False for a directory or for a path that does not
    ''' exist, so callers reject both.
    ''' </summary>
    Protected Function IsValidPath(ByVal pathName As String) As Boolean
        If My.Computer.FileSystem.FileExists(pathName) Then
            Return True
        Else
            Return False
        End If
    End Function

    'On Txtvalidated
    Private Sub txtBrowse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrowse.Validated
        ' Runs after the box loses focus. On a bad path the text is selected and focus returns to
        ' the box so the user can retype it; a blank box is accepted silently.
        If txtBrowse.Text.Trim <> String.Empty Then
            If Not IsValidPath(txtBrowse.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("Msg_PathNotExist"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtBrowse.SelectAll()
                txtBrowse.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' AttachObject checks again that the file exists, so a typed path that is not a file adds
    ''' nothing and shows no message from here.
    ''' </summary>
    Private Sub cmdAddAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAttachment.Click
        If txtBrowse.Text.Trim <> String.Empty Then
            AttachObject(txtBrowse.Text.Trim)
        End If
    End Sub

    'Create new row in datatable for each attachment to be added
    Protected Sub AttachObject(ByVal strFilePath As String)
        ' Checks the path and asks before replacing an attachment with the same name. It then
        ' reads the whole file, stores it with SaveImage and adds a row for it. Replaced rows are
        ' removed only after the new row is in the table, so a failed save leaves the old
        ' attachment in place.
        Dim lngRecordId As Long
        If IsValidPath(strFilePath) Then
            Dim fInfo As New System.IO.FileInfo(strFilePath)
            ' Stays Nothing when the table is empty, and becomes an empty array when no name
            ' matches; the replacement loop below handles both.
            Dim chkRecord() As DataRow

            ' Duplicates are matched on file name only, so the same name from another folder
            ' counts. Answering Yes removes the existing row once the new image is saved.
            If objAttachmentInfo.dtAttachment.Rows.Count > 0 Then
                ' The lookup runs before the new row is added, so the array holds only earlier
                ' rows with this name, never the row about to be created.
                chkRecord = objAttachmentInfo.dtAttachment.Select("FileName = " & _
                                                            eStockCardBusiness.Common.General.FormatValue(fInfo.Name.ToString) & _
                                                            "")
                If chkRecord.Length > 0 Then
                    Dim ldiaResult As DialogResult
                    ' No is the default button, so pressing Enter keeps the existing attachment
                    ' and adds nothing.
                    ldiaResult = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("QUES_ReplaceAttachments"), _
                                                 My.Resources.Msg_Title_QUES, _
                                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    If ldiaResult = Windows.Forms.DialogResult.No Then
                        'Do Nothing
                        Return
                    End If
                End If
            End If

            ' The stream is opened outside the Try, so the Finally runs only once opening has
            ' succeeded. From then on, the reader and stream are closed whether the save succeeds
            ' or fails.
            Dim lngFlLen As Long, lbytImagCont() As Byte, flStr As FileStream, _
            lbReader As BinaryReader
            lngFlLen = fInfo.Length
            flStr = New FileStream(strFilePath, FileMode.Open, FileAccess.Read)
            lbReader = New BinaryReader(flStr)
            Try
            ' Reads fInfo.Length bytes, the size taken from the FileInfo, so the whole file is
            ' loaded into memory in one call.
            lbytImagCont = lbReader.ReadBytes(lngFlLen)

            'save image to db
            lngRecordId = SaveImage(lbytImagCont)
            ' SaveImage reports failure as -1. In that case no row is added and nothing is
            ' replaced.
            If lngRecordId = -1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("Msg_Fail"), My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim drAttach As DataRow = objAttachmentInfo.dtAttachment.NewRow()
                ' RemoveAttachment treats rows whose AttachAutoId is empty as added here, and for
                ' them deletes only the stored image and the row.
                drAttach(AttachAutoId.FieldName) = DBNull.Value
                ' RemoveAttachment, RemoveReplacedRow and the view button all load or delete the
                ' stored image through this id.
                drAttach(AttachID.FieldName) = lngRecordId
                drAttach(AttachOrder.FieldName) = -1
                drAttach(CreateUserID.FieldName) = General.objUserInfo.UserID
                drAttach(CreateDate.FieldName) = Now
                drAttach(Filename.FieldName) = fInfo.Name.ToString
                drAttach(FileExtension.FieldName) = fInfo.Extension.ToUpper
                objAttachmentInfo.dtAttachment.Rows.Add(drAttach)
                ' Example: adding "invoice.pdf" when one such row exists and answering Yes. The
                ' new row is added with the fresh id, then the old row's image is deleted and its
                ' row removed, leaving a single "invoice.pdf".
                If chkRecord IsNot Nothing Then
                    For Each drOld As DataRow In chkRecord
                        RemoveReplacedRow(drOld)
                    Next
                End If
            End If

            Finally
                lbReader.Close()
                flStr.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Deletes the stored image of a row being replaced. If that delete fails, the message is shown
    ''' and the old row stays, so both the old and new rows remain listed.
    ''' </summary>
    Private Sub RemoveReplacedRow(ByVal drOld As DataRow)
        ' The id is read as text and then converted, which works whether the column holds a string
        ' or a number.
        Dim lngOldId As Long = CLng(drOld(AttachID.FieldName).ToString())
        If DeleteImage(lngOldId) = -1 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("Msg_Fail"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' A non-empty AttachAutoId marks a row already linked to the transaction, so that link is
        ' removed through SalesComm as well.
        If drOld(AttachAutoId.FieldName).ToString.Trim <> String.Empty Then
            Dim RemoveAttachInfo As New RemoveAttachmentInfo()
            RemoveAttachInfo.intAttachID = lngOldId
            RemoveAttachInfo.intCompanyID = intCompanyID
            Dim objCom As New SalesComm(objDatabase)
            objCom.RemoveTxnAttachment(RemoveAttachInfo)
        End If
        ' Delete drops a row added in this session outright. A row that came with the table is
        ' only marked Deleted and stays in it until its changes are accepted.
        drOld.Delete()
    End Sub

    ''' <summary>
    ''' Saves the collapse state and the layout under the same form id, user and company keys that
    ''' Load reads, so the next opening restores them.
    ''' </summary>
    Private Sub XtraFrmAddAttachment_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        General.SaveCollapseGrid(GridViewAttachment, FormID.Cap_Txn_Attachment_AddNew, objUserInfo.UserID, intCompanyID)
        General.SaveUserScreenSetting(Me.LycAttachment, FormID.Cap_Txn_Attachment_AddNew, objUserInfo.UserID, intCompanyID)
    End Sub

    Private Sub XtraFrmAddAttachment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        Common.ApplyDefaultSkinGridView(GridViewAttachment, GridControlAttachment, False, False)
        ' Must run before the status handling at the end of Load, which looks up the focus column
        ' and CreateDate by field name.
        CreateTableStyleForAttachment()

        General.LoadCollapseGrid(GridViewAttachment, FormID.Cap_Txn_Attachment_AddNew, objUserInfo.UserID, intCompanyID)
        General.LoadUserScreenSetting(Me.LycAttachment, FormID.Cap_Txn_Attachment_AddNew, objUserInfo.UserID, intCompanyID)

        'Security
        ControlAtttachmentScreenByStatus(objAttachmentInfo.TxnStatus)
    End Sub

    ''' <summary>
    ''' Makes sure the shared table has the expected columns, binds it to the grid through a
    ''' DataView and adds the button columns. A caller's table that already has columns is left as
    ''' it is, except that Filename is added when absent.
    ''' </summary>
    Protected Sub CreateTableStyleForAttachment()
        If objAttachmentInfo.dtAttachment Is Nothing Then
            objAttachmentInfo.dtAttachment = New DataTable(dtAttachment)
        End If
        ' Columns without an explicit DataType default to String. A DBNull AttachAutoId reads back
        ' through ToString as an empty string, which is what the add and remove code test for.
        If objAttachmentInfo.dtAttachment.Columns.Count = 0 Then
            objAttachmentInfo.dtAttachment.Columns.Add(AttachAutoId.FieldName)
            objAttachmentInfo.dtAttachment.Columns.Add(AttachID.FieldName)
            objAttachmentInfo.dtAttachment.Columns.Add(AttachOrder.FieldName)
            objAttachmentInfo.dtAttachment.Columns(AttachOrder.FieldName).DataType = GetType(Integer)
            objAttachmentInfo.dtAttachment.Columns.Add(CompanyID.FieldName)
            objAttachmentInfo.dtAttachment.Columns(CompanyID.FieldName).DataType = GetType(Long)
            objAttachmentInfo.dtAttachment.Columns.Add(CreateUserID.FieldName)
            objAttachmentInfo.dtAttachment.Columns.Add(LastUpdateUserID.FieldName)
            objAttachmentInfo.dtAttachment.Columns(LastUpdateUserID.FieldName).DataType = GetType(Integer)
            objAttachmentInfo.dtAttachment.Columns.Add(FileExtension.FieldName)
            objAttachmentInfo.dtAttachment.Columns.Add(CreateDate.FieldName)
            objAttachmentInfo.dtAttachment.Columns(CreateDate.FieldName).DataType = GetType(Date)
            objAttachmentInfo.dtAttachment.Columns.Add(LastUpdateDate.FieldName)
        End If
        ' Checked separately because a caller's table may arrive with its other columns but
        ' without Filename, which AttachObject and the view button both use.
        If Not objAttachmentInfo.dtAttachment.Columns.Contains(Filename.FieldName) Then
            objAttachmentInfo.dtAttachment.Columns.Add(Filename.FieldName)
        End If

        ' The view wraps the same table object, so rows added or deleted in the table appear in
        ' the grid, and rows deleted through the grid leave the caller's table.
        Dim dvAttachment As DataView = New DataView(objAttachmentInfo.dtAttachment)
        Me.GridControlAttachment.DataSource = dvAttachment
        ' The open, remove and view button columns are the grid's own, not the table's.
        For Each buttonColumn As String In {TreeListButtonForFocus.FieldName, "RepcmdDelete", "viewatt"}
            ' These three columns match no table field, so they hold no data and only carry
            ' buttons.
            GridViewAttachment.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = buttonColumn, .Visible = True})
        Next

        Dim i As Integer
        ' Every column starts read-only. ControlAtttachmentScreenByStatus later reopens CreateDate
        ' for draft and approved transactions.
        For i = 0 To GridViewAttachment.Columns.Count - 1
            GridViewAttachment.Columns(i).OptionsColumn.ReadOnly = True
        Next

        ' These lookups by field name expect the columns to exist in the table.
        GridViewAttachment.Columns(CreateUserID.FieldName).Visible = False
        GridViewAttachment.Columns(LastUpdateUserID.FieldName).Visible = False
        GridViewAttachment.Columns(AttachAutoId.FieldName).Visible = False


        GridViewAttachment.Columns(CreateDate.FieldName).Caption = GetResourceManager.GetString("Cap_CreateDate", objUserInfo.LanguageCode)
        GridViewAttachment.Columns(FileExtension.FieldName).Caption = GetResourceManager.GetString("Cap_FileType", objUserInfo.LanguageCode)
        GridViewAttachment.Columns(Filename.FieldName).Caption = GetResourceManager.GetString("Cap_Name", objUserInfo.LanguageCode)

        GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).Caption = ""
        ' The focus button is placed at index 0, then setting Remove to index 0 below moves the
        ' focus button one place right. Remove ends up leftmost, with the focus button beside it.
        GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).VisibleIndex = 0


        'Set column edit width 
        GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).Width = 25
        ' Fixed at 25 pixels so the narrow button column cannot be resized; Remove is fixed at 45
        ' below.
        GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).OptionsColumn.AllowSize = False
        GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).OptionsColumn.FixedWidth = True
        GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).OptionsColumn.ReadOnly = True
        GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).ShowButtonMode = ShowButtonModeEnum.ShowAlways


        ' Binding RepcmdDelete here is what sends clicks in this column to
        ' RepcmdDelete_ButtonClick.
        GridViewAttachment.Columns("RepcmdDelete").ColumnEdit = RepcmdDelete
        GridViewAttachment.Columns("RepcmdDelete").Caption = GetResourceManager.GetString("Cap_Remove", objUserInfo.LanguageCode)
        GridViewAttachment.Columns("RepcmdDelete").VisibleIndex = 0

        'Set column edit width 
        GridViewAttachment.Columns("RepcmdDelete").Width = 45
        GridViewAttachment.Columns("RepcmdDelete").OptionsColumn.AllowSize = False
        GridViewAttachment.Columns("RepcmdDelete").OptionsColumn.FixedWidth = True
        GridViewAttachment.Columns("RepcmdDelete").OptionsColumn.ReadOnly = True
        GridViewAttachment.Columns("RepcmdDelete").ShowButtonMode = ShowButtonModeEnum.ShowAlways

        ' This column's button raises RepView.ButtonClick, which GridViewAttachment_ButtonClick
        ' handles; its position and width are left at their defaults.
        GridViewAttachment.Columns("viewatt").ColumnEdit = RepView
    End Sub

    ''' <summary>
    ''' Sets the add button, the focus column and CreateDate according to the transaction status. A
    ''' missing, blank or unmatched status changes nothing and keeps the setup from
    ''' CreateTableStyleForAttachment.
    ''' </summary>
    Protected Sub ControlAtttachmentScreenByStatus(ByVal Status As String)
        If Status Is Nothing Then Exit Sub
        If Status.Trim = String.Empty Then Exit Sub
        'Control Attachment API Button
        Select Case Status
            ' Draft is the only status that enables adding. CreateDate becomes editable and can be
            ' shown from the customization form.
            Case ctDraft
                GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).Visible = True
                cmdAddAttachment.Enabled = True
                GridViewAttachment.Columns(CreateDate.FieldName).OptionsColumn.ShowInCustomizationForm = True
                GridViewAttachment.Columns(CreateDate.FieldName).OptionsColumn.ReadOnly = False

            ' Approved keeps the focus button and an editable CreateDate, but blocks new files.
            Case ctApproved
                GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).Visible = True
                cmdAddAttachment.Enabled = False
                GridViewAttachment.Columns(CreateDate.FieldName).OptionsColumn.ShowInCustomizationForm = True
                GridViewAttachment.Columns(CreateDate.FieldName).OptionsColumn.ReadOnly = False

            ' Complete and Void disable adding, hide the focus button, and make CreateDate
            ' read-only and unavailable in the customization form.
            Case ctComplete, ctVoid
                cmdAddAttachment.Enabled = False

                GridViewAttachment.Columns(TreeListButtonForFocus.FieldName).Visible = False
                GridViewAttachment.Columns(CreateDate.FieldName).OptionsColumn.ShowInCustomizationForm = False
                GridViewAttachment.Columns(CreateDate.FieldName).OptionsColumn.ReadOnly = True

        End Select
    End Sub

    'Remove Attachment button on datagrid attachment
    Private Sub RepcmdDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepcmdDelete.ButtonClick
        ' No is the default button, so pressing Enter cancels the removal.
        Dim diaResult As DialogResult
        diaResult = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("QUES_RemoveAttachment"), _
                                                           My.Resources.Msg_Title_QUES, _
                                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If diaResult = System.Windows.Forms.DialogResult.Yes Then
            RemoveAttachment(GridViewAttachment.FocusedRowHandle)
        ElseIf diaResult = System.Windows.Forms.DialogResult.No Then
            'Do Nothing
            Return
        End If
    End Sub

    ''' <summary>
    ''' Deletes the stored image first and the grid row last. If DeleteImage returns -1, a message
    ''' is shown and the row stays listed. The two branches differ only in whether the transaction
    ''' link is removed too.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal RowHandle As Integer)
        Dim lngRecordID As Long
        Dim lngSaveRecordId As Integer = -1
        lngRecordID = -1
        ' A row with an empty AttachAutoId was added in this dialog and has no transaction link.
        If GridViewAttachment.GetRowCellValue(RowHandle, AttachAutoId.FieldName).ToString.Trim <> String.Empty Then
            lngRecordID = GridViewAttachment.GetRowCellValue(RowHandle, AttachID.FieldName).ToString()
            lngSaveRecordId = DeleteImage(lngRecordID)
            If lngSaveRecordId = -1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("Msg_Fail"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The link to remove is identified by the row's AttachID and the form's company id.
            Dim objCom As SalesComm = Nothing
            Dim RemoveAttachInfo As RemoveAttachmentInfo = Nothing
            RemoveAttachInfo = New RemoveAttachmentInfo()
            RemoveAttachInfo.intAttachID = lngRecordID
            RemoveAttachInfo.intCompanyID = intCompanyID

            objCom = New SalesComm(objDatabase)
            objCom.RemoveTxnAttachment(RemoveAttachInfo)
            objCom = Nothing

            ' DeleteRow removes the underlying DataRow through the DataView, so the caller's table
            ' loses it as well; PostEditor then commits any pending editor value.
            GridViewAttachment.DeleteRow(RowHandle)
            GridViewAttachment.PostEditor()
        Else
            lngRecordID = GridViewAttachment.GetRowCellValue(RowHandle, AttachID.FieldName).ToString()
            lngSaveRecordId = DeleteImage(lngRecordID)
            If lngSaveRecordId = -1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, rm.GetString("Msg_Fail"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            GridViewAttachment.DeleteRow(RowHandle)
            GridViewAttachment.PostEditor()
        End If

    End Sub

    ''' <summary>
    ''' Opens the focused attachment: its bytes are fetched by AttachID, written to a temporary
    ''' file, and that path is started as a process.
    ''' </summary>
    Private Sub GridViewAttachment_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepView.ButtonClick
        ' Negative handles do not refer to data rows, so the click does nothing for them.
        If GridViewAttachment.FocusedRowHandle >= 0 Then
            Dim attachmentid As Long
            attachmentid = GridViewAttachment.GetDataRow(GridViewAttachment.FocusedRowHandle)(AttachID.FieldName)
            Dim bytes() As Byte
            ' A Nothing result means no bytes came back for this id, and nothing is opened.
            bytes = GetImagebyID(attachmentid)

            If bytes IsNot Nothing Then
                Dim tempFilePath As String
                Dim fileExist As Boolean
                Dim fs As FileStream
                Dim TempName As String = GridViewAttachment.GetDataRow(GridViewAttachment.FocusedRowHandle)(Filename.FieldName).ToString
                Dim Extension As String = GridViewAttachment.GetDataRow(GridViewAttachment.FocusedRowHandle)(FileExtension.FieldName).ToString
                ' GetTempFileName creates a new empty file, which is deleted once its path is
                ' taken, and the name and extension are then
                ' appended to its path. For "report.pdf" stored with ".PDF", the result looks like
                ' "...\tmp1A2B.tmpreport.pdf.PDF", so the shell opens it by the last extension.
                Dim baseTempPath As String = System.IO.Path.GetTempFileName()
                System.IO.File.Delete(baseTempPath)
                tempFilePath = baseTempPath & TempName & Extension
                ' The path has a fresh temporary name, so it normally does not exist yet. If it
                ' does, only a message is shown, and the existing file is opened below without
                ' being overwritten.
                fileExist = My.Computer.FileSystem.FileExists(tempFilePath)
                If (fileExist = False) Then
                    fs = New FileStream(tempFilePath, FileMode.OpenOrCreate)
                    fs.Write(bytes, 0, bytes.Length)
                    fs.Close()
                Else
                    MsgBox(rm.GetString("Msg_DuplicateFile"))
                End If

                ' The temporary file stays on disk after the program is started.
                Dim obj As New System.Diagnostics.Process
                obj.StartInfo.FileName = tempFilePath
                obj.Start()
            End If
        End If

    End Sub

#Region "Variable Declaration"
    ''' <summary>
    ''' Attachment information of the transaction
    ''' </summary>
    Private objAttachmentInfo As CheckAttachmentInfo
#End Region
End Class
