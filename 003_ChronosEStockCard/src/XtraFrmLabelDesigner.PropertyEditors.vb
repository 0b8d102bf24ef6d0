' Runs the label designer form's lifecycle and its field-level edits. On load it restores the
' user's saved layout, localizes the form and fills the lookups, then builds the format DataSet
' according to FormMode. On close it saves the layout back. The FormMode string ("NEW_LABEL",
' "MODIFY_LABEL" or "IMPORT_LABEL") decides whether oDataSetFormatInfo is read from the database
' or built as an empty LBL_FORMAT schema, and which duplicate-name checks run. Validated and other
' event handlers compare edits against RecordRow and raise bDirtyRecord, which FormClosing reads
' to offer a save through btnOK_Click before the form closes.
Imports Chronos.CPM.Controls
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compared only against the three literal mode strings. Any other value leaves
    ''' RecreateEmptyParamTable with an empty DataSet and skips the label-name duplicate check
    ''' entirely.
    ''' </summary>
    Private FormMode As String
    ''' <summary>The record selected in the label summary's list (the row it hands over as FocusedRow).</summary>
    Private ReadOnly Property RecordRow As DataRow
        Get
            ' Nothing when no row was handed over, so every caller here tests for Nothing before
            ' reading columns such as LABEL_NAME, PRINTER_NAME or DISPLAY_NAME.
            Return FocusedRow
        End Get
    End Property

    ''' <summary>
    ''' In modify and import modes this field is reassigned to the DataSet returned by the lookup,
    ''' so the instance created here is replaced rather than filled.
    ''' </summary>
    Private oDataSetFormatInfo As New DataSet
    ''' <summary>
    ''' Set to True by differing validated edits, image loads and added canvas items; nothing in
    ''' this file sets it back to False.
    ''' </summary>
    Private bDirtyRecord As Boolean
    ''' <summary>
    ''' Holds the image most recently read from disk by HandlerForImageSetting, which also places it
    ''' on the selected picture box.
    ''' </summary>
    Private ProdImage As Image


#Region "Sub Routine and Function"
    ''' <summary>
    ''' Clearing the tables first means NEW_LABEL ends with exactly one empty LBL_FORMAT table.
    ''' FormMode, and for modify/import the label name, must already be set when Load calls this.
    ''' </summary>
    Private Sub RecreateEmptyParamTable()
        oDataSetFormatInfo.Tables.Clear()
        If FormMode = "MODIFY_LABEL" Or FormMode = "IMPORT_LABEL" Then

            ' The lookup is keyed by the company code and the current text of txtLabelName, so
            ' that box must hold the label's name before the form loads.
            oDataSetFormatInfo = LookupLabelFormatByLabelName(oMainForm.SqlCon, oMainForm.CompanyCode, Me.txtLabelName.Text)

        ElseIf FormMode = "NEW_LABEL" Then
            ' Columns added by name only default to String, so every field in a new label's table,
            ' including X_POS, WIDTH and the dates, starts as text.
            Me.oDataSetFormatInfo.Tables.Add("LBL_FORMAT")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("OPERATION_CODE")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("LABEL_NAME")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("PRINT_ITEM")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("FREE_TEXT")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("CHAR_LEFT")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("FONT_TYPE")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("FONT_SIZE")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("ORIENTATION")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("X_POS")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("Y_POS")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("WIDTH")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("HEIGHT")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("MAX_WIDTH")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("MAX_HEIGHT")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("ITEM_ID")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("PRINTER_NAME")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("ITEM_IMAGE")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("CREATE_DATE")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("CREATE_BY")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("MODIFY_DATE")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("MODIFY_BY")
            Me.oDataSetFormatInfo.Tables("LBL_FORMAT").Columns.Add("ROW_VERSION")

        End If
    End Sub

    ''' <summary>
    ''' Clearing the management form's reference lets it know this designer is gone. The layout is
    ''' then saved per user and company under the same key that Load reads.
    ''' </summary>
    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        oMainForm.oManagementForm.frmLabelDesigner = Nothing

        Dim xtraEditors1 As DevExpress.XtraLayout.LayoutControl = Me.XtraFrmLabelDesignerConvertedLayout
        oMainForm.SaveXtraLayoutControlLayout(xtraEditors1, "XtraFrmLabelDesigner", oMainForm.oUserInfo.UserID, oMainForm.CompanyCode)
        Me.XtraFrmLabelDesignerConvertedLayout = xtraEditors1

    End Sub


    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user-initiated close prompts. Other close reasons, such as application exit or
        ' shutdown, skip the unsaved-changes question.
        If e.CloseReason = CloseReason.UserClosing Then
            If Me.bDirtyRecord Then
                Dim dlgResult As DialogResult
                ' The default button is the second one (No), so pressing Enter discards the
                ' changes rather than saving.
                dlgResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If dlgResult = DialogResult.Yes Then
                    ' Yes tries to save through btnOK_Click and keeps the form open if that
                    ' returns False; No falls through and closes without saving.
                    If Not btnOK_Click() Then e.Cancel = True
                ElseIf dlgResult = DialogResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' The order matters: skin and layout first, then localization chosen by whether a saved layout
    ''' existed, then lookups, and the format DataSet last.
    ''' </summary>
    Private Sub InitialForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        Dim xtraEditors1 As DevExpress.XtraLayout.LayoutControl = Me.XtraFrmLabelDesignerConvertedLayout
        ' True when a layout stored for this user and company was found and applied, which also
        ' decides the localization mode below.
        Dim bUseSavedLayout As Boolean = oMainForm.LoadXtraLayoutControlLayout(xtraEditors1, "XtraFrmLabelDesigner", oMainForm.oUserInfo.UserID, oMainForm.CompanyCode)
        Me.XtraFrmLabelDesignerConvertedLayout = xtraEditors1

        If My.Settings.UpgFrmLabelDesignerPad = False Then
            Dim xtraEditors2 As DevExpress.XtraLayout.LayoutControl = Me.XtraFrmLabelDesignerConvertedLayout
            clsUpgradePadding.UpgradePad(xtraEditors2, oMainForm.LayoutPadding)
            Me.XtraFrmLabelDesignerConvertedLayout = xtraEditors2
            My.Settings.UpgFrmLabelDesignerPad = True
        End If

        '------------------------------------------------------------------------------------
        'Retranslate all messages from English to other Language (Default -> English)
        '------------------------------------------------------------------------------------
        If bUseSavedLayout Then
            ' The constructor flag passed to clsChronosLocalization follows bUseSavedLayout; the
            ' False branch below uses the same class.
            Dim oLangUtil As New clsChronosLocalization(Me, True)
            oLangUtil.Localize()
        Else
            If My.Settings.UpgFrmLabelDesignerPad Then My.Settings.UpgFrmLabelDesignerPad = False
            Dim oLangUtil As clsChronosLocalization
            oLangUtil = New clsChronosLocalization(Me, False)
            oLangUtil.Localize()
        End If
        '------------------------------------------------------------------------------------

        PopulateProdListToLookupEdit()
        PopulateDeliveryPrinterListToLookupEdit()
        PopulatePrintItemToLookupEdit()


        Me.OperationLookupEdit.Focus()

        ' Runs after the lookups are filled, so the mode-specific table exists before the user
        ' edits any field.
        RecreateEmptyParamTable()
    End Sub

    ''' <summary>
    ''' Although attached to cmbOrientation, pressing Return sends focus to the operation lookup
    ''' only when that lookup's display text is invalid.
    ''' </summary>
    Private Sub OperationComboBoxEdit_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cmbOrientation.KeyPress
        If e.KeyChar = vbCr Then 'Return key
            If OperationLookupEdit.IsDisplayTextValid = False Then
                Me.OperationLookupEdit.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A Nothing or empty value does nothing. Otherwise the controls are always repopulated for the
    ''' chosen operation, and the record is marked dirty only when the value differs from the row's
    ''' DISPLAY_NAME.
    ''' </summary>
    Private Sub OperationComboBoxEdit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles OperationLookupEdit.Validated
        If Me.OperationLookupEdit.EditValue IsNot Nothing _
            AndAlso Me.OperationLookupEdit.EditValue.ToString <> String.Empty _
            Then
            If Me.RecordRow IsNot Nothing Then
                If RecordRow("DISPLAY_NAME").ToString <> OperationLookupEdit.EditValue.ToString Then
                    bDirtyRecord = True
                End If
            End If

            PopulateFormatInfoToAllControl(OperationLookupEdit.EditValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' A blank name is ignored. A name that fails the duplicate check returns focus and exits
    ''' before the dirty test, so a rejected name never marks the record dirty.
    ''' </summary>
    Private Sub txtLabelName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabelName.Validated
        If txtLabelName.Text.Trim <> String.Empty Then
            If FormMode = "NEW_LABEL" Or _
                FormMode = "IMPORT_LABEL" Then
                ' A negative result from CheckLabelNameDuplicate is treated as "name in use". New
                ' and imported labels are checked for every non-blank name.
                If CheckLabelNameDuplicate(oMainForm.SqlCon, txtLabelName.Text, oMainForm.CompanyCode) < 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_LABEL_NAME_IN_USE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtLabelName.Focus()
                    txtLabelName.SelectAll()
                    Exit Sub
                End If
            ElseIf FormMode = "MODIFY_LABEL" Then
                ' In modify mode the check runs only when the trimmed text differs from the loaded
                ' LABEL_NAME. For example, loaded "A" and typed " A " compare equal, so no check
                ' runs and nothing is marked dirty.
                If RecordRow IsNot Nothing _
                   AndAlso txtLabelName.Text.Trim <> RecordRow("LABEL_NAME").ToString.Trim Then
                    If CheckLabelNameDuplicate(oMainForm.SqlCon, txtLabelName.Text, oMainForm.CompanyCode) < 0 Then
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_LABEL_NAME_IN_USE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.txtLabelName.Focus()
                        txtLabelName.SelectAll()
                        Exit Sub
                    End If
                End If

            End If
            If RecordRow IsNot Nothing _
             AndAlso RecordRow("LABEL_NAME").ToString.Trim <> Me.txtLabelName.Text.Trim Then
                bDirtyRecord = True
            End If
        End If
    End Sub


    Private Sub cmbPrinter_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cmbPrinter.KeyPress
        If e.KeyChar = vbCr Then 'Return key
            If Me.cmbPrinter.Text.Trim <> String.Empty Then

                ' Sending TAB moves focus on, which raises cmbPrinter_Validated; an empty entry
                ' keeps focus where it is.
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    Private Sub cmbPrinter_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrinter.Validated
        If Me.cmbPrinter.EditValue IsNot Nothing _
                AndAlso Me.cmbPrinter.Text.Trim <> String.Empty Then
            ' Marks the record dirty only when the trimmed printer text differs from the row's
            ' PRINTER_NAME, then applies the selected item as the default printer.
            If RecordRow IsNot Nothing _
                AndAlso RecordRow("PRINTER_NAME").ToString.Trim <> Me.cmbPrinter.Text.Trim Then
                bDirtyRecord = True
            End If
            Me.SelectDefaultPrinter(cmbPrinter.SelectedItem.ToString)
        End If
    End Sub


    Private Sub FontType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontType.EditValueChanged
        If Me.FontType.EditValue.ToString.Trim <> String.Empty Then
            ' Font types whose value starts with "Barcode" pass True to SetFontSizeObjectEnable
            ' and all others pass False; either way the canvas is then updated for the new type
            ' and size.
            If Me.FontType.EditValue.ToString.StartsWith("Barcode") Then
                SetFontSizeObjectEnable(True)
            Else
                SetFontSizeObjectEnable(False)
            End If
            UpdateFontTypeAndSizeChange()
        End If
    End Sub

    Private Sub PrintItemLookupEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintItemLookupEdit.EditValueChanged
        If Me.PrintItemLookupEdit.EditValue.ToString <> String.Empty Then
            ' Nothing changes until the display text matches a lookup entry. Three cases follow:
            ' "Free Text" enables every field, "Blank" disables them, and any other item enables
            ' formatting but clears and locks the free-text memo.
            If PrintItemLookupEdit.IsDisplayTextValid Then
                If Me.PrintItemLookupEdit.EditValue.ToString = "Free Text" Then
                    Me.MemoFreeText.Enabled = True
                    Me.FontType.Enabled = True
                    Me.cmbOrientation.Enabled = True
                    Me.MemoFreeText.Enabled = True
                    Me.NMCharLength.Enabled = True

                    Me.txtFontSize.Enabled = True

                ElseIf Me.PrintItemLookupEdit.EditValue.ToString = "Blank" Then
                    Me.FontType.Enabled = False
                    Me.cmbOrientation.Enabled = False
                    Me.MemoFreeText.Enabled = False
                    Me.NMCharLength.Enabled = False

                    Me.txtFontSize.Enabled = False
                Else
                    Me.FontType.Enabled = True
                    Me.cmbOrientation.Enabled = True
                    Me.MemoFreeText.Enabled = True
                    Me.NMCharLength.Enabled = True

                    Me.txtFontSize.Enabled = True

                    MemoFreeText.Text = String.Empty
                    Me.MemoFreeText.Enabled = False

                End If
                ' Runs for each of the three branches, so the canvas follows the print-item choice
                ' immediately.
                UpdateObjectAndData()
            End If
        End If
    End Sub

    Private Sub txtFontSize_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFontSize.KeyPress
        If e.KeyChar = vbCr Then 'Return key
            ' Only shows an error on Return with an empty box; it does not cancel the key or move
            ' focus.
            If Me.txtFontSize.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_013, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        End If
    End Sub

    Private Sub txtFontSize_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFontSize.Validated
        If Me.txtFontSize.Text.Trim <> String.Empty Then
            ' A non-integer value returns focus to the box and the size is not applied; an empty
            ' box is skipped without a message.
            If Not IsInteger(Me.txtFontSize.Text) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0067, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtFontSize.Focus()
            Else
                UpdateFontSizeChange()
            End If
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Clear switches to new mode, the save's too (a save left it in edit mode, CloseInit), and
        ' forgets the saved label's layout and picture ids, so the next save adds a new label and
        ' deletes none of the last one's; the dirty flag and the loaded DataSet stay as they are.
        Me.PopulateProdListToLookupEdit()
        Me.FormMode = "NEW_LABEL"
        Mode = XMode.NewMode
        Oid = 0
        PictOID = 0
    End Sub

    Private Sub NMCharLeft_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NMCharLength.KeyPress
        If e.KeyChar = vbCr Then 'Return key
            ' The same error is shown here on Return and again from ValueChanged. Neither handler
            ' corrects the value, so zero or a negative number can remain.
            If NMCharLength.Value <= 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_011, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub NMCharLeft_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles NMCharLength.Validated
        ' Recomputes the free text whenever the character-length box loses focus, whatever its
        ' value.
        FreeTextOnChanged()
    End Sub

    Private Sub NMCharLeft_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NMCharLength.ValueChanged
        If NMCharLength.Value <= 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_011, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Sub HandlerForImageSetting()
        ' Acts only when the canvas selection is a PPictureBox; for any other selection the method
        ' does nothing.
        If TypeOf Me.PCanvasLabel.Selected Is PPictureBox Then
            Dim dlgResult As Windows.Forms.DialogResult
            Dim fileStream As System.IO.FileStream

            Dim openFileDialog As OpenFileDialog = New OpenFileDialog()

            openFileDialog.Multiselect = False
            openFileDialog.Filter = "□.bmp|*.bmp|□.ico|*.ico|□.wmf|*.wmf|□.jpg|*.jpg|□.tif|*.tif|□.png|*.png"
            openFileDialog.Title = "Select Image"

            dlgResult = openFileDialog.ShowDialog()
            If (dlgResult = DialogResult.Cancel) Then
                Exit Sub
            Else
                ' Both a cancelled dialog and an empty file name leave the current picture
                ' unchanged.
                If openFileDialog.FileName = "" Then
                    Exit Sub
                End If
            End If

            'determine  whether a file is locked so it cannot be accessed.
            Try
                ' Opening the file for reading makes access problems surface here. Access denied
                ' shows a message naming the file, while any other IOException exits without one.
                fileStream = New System.IO.FileStream(openFileDialog.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Catch ex As UnauthorizedAccessException
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ACCESS_DENIED + openFileDialog.FileName, My.Resources.Msg_Title_ACCESS_DENIED, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                openFileDialog.Dispose()
                fileStream = Nothing
                openFileDialog = Nothing
                Exit Sub
            Catch ex As System.IO.IOException
                openFileDialog.Dispose()
                fileStream = Nothing
                openFileDialog = Nothing
                Exit Sub
            End Try

            Me.ProdImage = Image.FromStream(fileStream)
            fileStream = Nothing
            ' The record is marked dirty once the stream has been read into an image, before that
            ' image is checked for Nothing.
            Me.bDirtyRecord = True
            If Me.ProdImage IsNot Nothing Then
                ' Clearing first, then setting and stretching the picture, makes the new image
                ' replace the old one and fill the box's bounds.
                CType(Me.PCanvasLabel.Selected, PPictureBox).ClearPicture()
                CType(Me.PCanvasLabel.Selected, PPictureBox).SetPicture(CType(Me.ProdImage, Image))
                CType(Me.PCanvasLabel.Selected, PPictureBox).StrecthPicture(PictureBoxSizeMode.StretchImage)

            End If
        End If
    End Sub
    Private Sub PCanvasLabel_ControlRemoved(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Removes the sender from the canvas and repaints it; this handler has no Handles clause,
        ' so it runs only where it is wired up elsewhere.
        PCanvasLabel.Controls.Remove(TryCast(sender, Control))
        PCanvasLabel.Refresh()
    End Sub
    Private Sub OnControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PCanvasLabel.ControlAdded

        ' The test uses exact type identity, so only these three control types mark the record
        ' dirty when added; classes derived from them do not.
        If e.Control.GetType Is GetType(Chronos.CPM.Controls.PPictureBox) _
            Or e.Control.GetType Is GetType(Chronos.CPM.Controls.PLine) _
            Or e.Control.GetType Is GetType(Chronos.CPM.Controls.PTextBox) Then
            bDirtyRecord = True
        End If
    End Sub

#End Region

End Class
