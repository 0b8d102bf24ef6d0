' Manages the label designer form's state and moves editor values onto the selected canvas object
' and into the label design data set. The form mode in sAddOrEditMode sets the caption and decides
' which header controls are locked. It also decides whether saving adds a row or updates an
' existing one. DetermineTxtProperties runs InitControls, loads the printer list and then calls
' AssignValue to fill the header from drLabelDesign. Each Commit method reads one editor and
' compares it with the matching property stored on the selected PTextBox, raising
' bObjectPropertyModified on a difference before writing the value back. ValidateLabelDesign
' checks a save in a fixed order, and UpdateLabelDesignDataSet then writes the header into
' dsLabelDesign and moves the form into edit mode.
Imports DevExpress.XtraEditors
Imports Chronos.Shared
Imports Chronos.CPM.Controls
Imports Chronos.CPM.Utility
Partial Public Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Compared against the FORM_DESIGNMODE constants throughout the form; UpdateLabelDesignDataSet
    ''' changes it to the edit mode after the first save of a new design.
    ''' </summary>
    Private sAddOrEditMode As String 'ADD - Add, QUERY - Query, EDIT - Modify
    ''' <summary>
    ''' Only the first table is used: new designs are appended there, and in edit mode its rows are
    ''' searched by operation and label name.
    ''' </summary>
    Private dsLabelDesign As DataSet
    ''' <summary>
    ''' Current design header; when Nothing, AssignValue leaves the operation, label name and
    ''' printer controls editable as for a new design.
    ''' </summary>
    Private drLabelDesign As DataRow
    ''' <summary>
    ''' Filled in AssignValue by looking the label name up with Common.GetIDValue before InitLabelDB
    ''' runs.
    ''' </summary>
    Private iLabelID As Integer

#Region "Local Var."
    ''' <summary>
    ''' Set only by the Commit methods when a stored property already exists and differs from the
    ''' editor; cleared by InitLabelDesignControls.
    ''' </summary>
    Private bObjectPropertyModified As Boolean 'Check if there is any change on the objects properties.
#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Copies operation, printer and label name from drLabelDesign into the header controls, then
    ''' locks or unlocks each one according to the current mode.
    ''' </summary>
    Private Sub AssignValue()

        If Not drLabelDesign Is Nothing Then
            'Operation lookupedit.
            If Not drLabelDesign(xtdbLabelPrinter.Operation) Is Nothing Then
                OperationLookupEdit.EditValue = drLabelDesign(xtdbLabelPrinter.Operation)

                ' In query and edit modes the operation cannot change, because operation plus
                ' label name is the key UpdateLabelDesignDataSet uses to find the row to update.
                If (sAddOrEditMode = FORM_DESIGNMODE_QUERY) Or (sAddOrEditMode = FORM_DESIGNMODE_EDIT) Then
                    OperationLookupEdit.Properties.ReadOnly = True
                End If
            Else
                OperationLookupEdit.Properties.ReadOnly = False

            End If

            'Printer list.
            If Not drLabelDesign(xtdbLabelPrinter.PrinterName) Is Nothing Then
                ' The printer is assigned first so that GetLocalMachinePrinterSize receives the
                ' stored printer name when it loads the paper sizes.
                cmbPrinter.EditValue = drLabelDesign(xtdbLabelPrinter.PrinterName)
                cmbPrinter.Enabled = True
                'Printer Papers
                GetLocalMachinePrinterSize(cmbPrinter.EditValue.ToString)

            Else
                cmbPrinter.Enabled = True

            End If

            'Label name.
            If Not drLabelDesign(xtdbLabelPrinter.LabelName) Is Nothing Then
                txtLabelName.Text = drLabelDesign(xtdbLabelPrinter.LabelName).ToString
                ' The length limit comes from the label name column's size in the database table,
                ' so a typed name fits the column.
                txtLabelName.Properties.MaxLength = SessionInfo.GetFieldLengthInfo(xtdbLabelPrinter.LabelName, xtdbLabelPrinter.TableName)

                If sAddOrEditMode = FORM_DESIGNMODE_QUERY Then
                    txtLabelName.Enabled = False
                End If

                ' The ID is read within the session's current transaction, and it is set before
                ' InitLabelDB is called.
                iLabelID = Common.GetIDValue(SessionInfo.DBConnection, xtdbLabelPrinter.TableName, txtLabelName.Text, SessionInfo.DBTransaction)
                InitLabelDB()
            Else
                txtLabelName.Enabled = True
                txtLabelName.Properties.MaxLength = SessionInfo.GetFieldLengthInfo(xtdbLabelPrinter.LabelName, xtdbLabelPrinter.TableName)

            End If
        Else
            ' Without a design row every header control stays editable.
            OperationLookupEdit.Properties.ReadOnly = False
            txtLabelName.Enabled = True
            txtLabelName.Properties.MaxLength = SessionInfo.GetFieldLengthInfo(xtdbLabelPrinter.LabelName, xtdbLabelPrinter.TableName)
            cmbPrinter.Enabled = True
        End If

    End Sub

    'Text properties of the form is set according to the current mode.
    Private Sub DetermineTxtProperties()

        ' All four branches run the same InitControls, printer list and AssignValue sequence and
        ' differ only in the caption; the printer list is filled before AssignValue sets the
        ' stored printer on cmbPrinter.
        If sAddOrEditMode = FORM_DESIGNMODE_NEW_DO Then
            Me.Text = My.Resources.String_FrmLabelDesigner_NewLabelDesign_Text
            InitControls()
            GetLocalMachinePrinterList(cmbPrinter)
            AssignValue()
        ElseIf sAddOrEditMode = FORM_DESIGNMODE_EDIT Then
            Me.Text = My.Resources.String_FrmLabelDesigner_ModifyLabelDesign_Text
            InitControls()
            GetLocalMachinePrinterList(cmbPrinter)
            AssignValue()
        ElseIf sAddOrEditMode = FORM_DESIGNMODE_NEW_NO_EDIT_LABEL Then
            Me.Text = My.Resources.String_FrmLabelDesigner_NewLabelDesign_Text
            InitControls()
            GetLocalMachinePrinterList(cmbPrinter)
            AssignValue()
        Else
            ' Any mode not matched above, including query, gets the new-label caption.
            Me.Text = My.Resources.String_FrmLabelDesigner_NewLabel_Text
            InitControls()
            GetLocalMachinePrinterList(cmbPrinter)
            AssignValue()
        End If

    End Sub

    ''' <summary>
    ''' Stores setBoolean under KEY_BIND_TEXT on a selected PTextBox. For example, a stored "True"
    ''' with setBoolean False raises the modified flag. An absent property does not raise the flag
    ''' but is still written, and other selected object types are ignored.
    ''' </summary>
    Private Sub CommitChange(ByVal setBoolean As Boolean)
        Dim sender As Object
        sender = PCanvasLabel.Selected
        If TypeOf (sender) Is PTextBox Then
            With CType(sender, PTextBox)
                If Not .GetStringProperty(PTextBox.KEY_BIND_TEXT) Is Nothing AndAlso CType(.GetStringProperty(PTextBox.KEY_BIND_TEXT), Boolean) <> setBoolean Then
                    bObjectPropertyModified = True
                End If
                .SetStringProperty(PTextBox.KEY_BIND_TEXT, setBoolean)
            End With
        End If

    End Sub

    ''' <summary>
    ''' Stores the chosen print item name on the selected text box, then sets its displayed text. A
    ''' memo item shows the free memo text, and any other item shows the item name itself.
    ''' </summary>
    Private Sub CommitItemChange()
        Dim sender As Object
        sender = PCanvasLabel.Selected
        If TypeOf (sender) Is PTextBox Then
            With CType(sender, PTextBox)
                If Not .GetStringProperty(PTextBox.KEY_ITEMNAME) Is Nothing AndAlso _
                .GetStringProperty(PTextBox.KEY_ITEMNAME).ToString.Trim() <> PrintItemLookupEdit.EditValue.ToString.Trim() Then
                    bObjectPropertyModified = True
                End If
                .SetStringProperty(PTextBox.KEY_ITEMNAME, PrintItemLookupEdit.EditValue.ToString)
                Select Case PrintItemLookupEdit.EditValue.ToString
                    Case PI_MEMO
                        If TypeOf (sender) Is PTextBox Then
                            ' Whitespace-only memo text, for example "   ", trims to empty, so the
                            ' box text is cleared instead of showing blanks.
                            If CType(MemoFreeText, TextEdit).Text.Trim <> String.Empty Then
                                CType(sender, PTextBox).Text = CType(MemoFreeText, TextEdit).Text
                            Else
                                CType(sender, PTextBox).Text = String.Empty
                            End If
                        End If
                    Case PI_Ponumber
                        If TypeOf (sender) Is PPictureBox Then
                            CType(sender, PPictureBox).SetStringProperty(PPictureBox.KEY_ITEMNAME, PrintItemLookupEdit.EditValue)
                        End If

                    Case Else
                        If TypeOf (sender) Is PTextBox Then
                            CType(sender, PTextBox).Text = PrintItemLookupEdit.EditValue.ToString
                        End If

                End Select

            End With
        ElseIf TypeOf (sender) Is PPictureBox AndAlso PrintItemLookupEdit.EditValue.ToString = PI_Ponumber Then
            ' A selected picture box accepts only the PI_Ponumber item; choosing any other item
            ' leaves it unchanged.
            CType(sender, PPictureBox).SetStringProperty(PPictureBox.KEY_ITEMNAME, PrintItemLookupEdit.EditValue)
        End If
    End Sub

    ''' <summary>
    ''' The comparison uses trimmed values, while the stored font name is the editor value
    ''' untrimmed.
    ''' </summary>
    Private Sub CommitFontChange()
        Dim sender As Object
        sender = PCanvasLabel.Selected
        If TypeOf (sender) Is PTextBox Then
            With CType(sender, PTextBox)
                If Not .GetStringProperty(PTextBox.KEY_FONTNAME) Is Nothing AndAlso _
                    .GetStringProperty(PTextBox.KEY_FONTNAME).ToString.Trim() <> Me.FontType.EditValue.ToString.Trim() Then
                    bObjectPropertyModified = True
                End If
                .SetStringProperty(PTextBox.KEY_FONTNAME, Me.FontType.EditValue.ToString)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Both sides are trimmed and the trimmed size is stored, so a size typed as "10 " against a
    ''' stored "10" does not count as a change.
    ''' </summary>
    Private Sub CommitSizeChange()
        Dim sender As Object
        sender = PCanvasLabel.Selected
        If TypeOf (sender) Is PTextBox Then
            With CType(sender, PTextBox)
                If Not .GetStringProperty(PTextBox.KEY_FONTSIZE) Is Nothing AndAlso _
                .GetStringProperty(PTextBox.KEY_FONTSIZE).ToString.Trim() <> txtFontSize.Text.Trim() Then
                    bObjectPropertyModified = True
                End If
                .SetStringProperty(PTextBox.KEY_FONTSIZE, txtFontSize.Text.Trim)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Applies the memo editor to the selected text box, but only when
    ''' CheckifDescriptionFieldIsExists returns True. The box must already have a print item name,
    ''' or an error is shown and focus moves to the item editor. Only boxes whose item is PI_MEMO
    ''' take the memo text.
    ''' </summary>
    Private Sub CommitMemoChange()

        Dim sender As Object

        If CheckifDescriptionFieldIsExists() = False Then Exit Sub

        sender = PCanvasLabel.Selected
        If TypeOf (sender) Is PTextBox Then
            With CType(sender, PTextBox)
                If .GetStringProperty(PTextBox.KEY_ITEMNAME) Is Nothing Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                               My.Resources.Msg_TOOLS_LABEL_009, _
                                                My.Resources.Msg_Title_ERR, _
                                                System.Windows.Forms.MessageBoxButtons.OK, _
                                                System.Windows.Forms.MessageBoxIcon.Error)
                    PrintItemLookupEdit.Focus()
                    Exit Sub
                End If

                If CType(.GetStringProperty(PTextBox.KEY_ITEMNAME), Object).ToString = PI_MEMO Then
                    If Not .GetStringProperty(PTextBox.KEY_MEMO) Is Nothing AndAlso _
                Not .GetStringProperty(PTextBox.KEY_MEMO).ToString.Trim() = CType(MemoFreeText, TextEdit).Text.Trim() Then
                        bObjectPropertyModified = True
                    End If
                    ' The stored memo property is trimmed, while the displayed text keeps the
                    ' editor text exactly as typed.
                    .SetStringProperty(PTextBox.KEY_MEMO, CType(MemoFreeText, TextEdit).Text.Trim)
                    .Text = CType(MemoFreeText, TextEdit).Text
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Compares and stores the text orientation chosen in cmbOrientation on the selected text box.
    ''' </summary>
    Private Sub CommitOrientationChange()
        Dim sender As Object
        sender = PCanvasLabel.Selected
        If TypeOf (sender) Is PTextBox Then
            With CType(sender, PTextBox)
                If Not .GetStringProperty(PTextBox.KEY_ORIENTATION) Is Nothing AndAlso _
                .GetStringProperty(PTextBox.KEY_ORIENTATION).ToString.Trim() <> cmbOrientation.EditValue.ToString.Trim() Then
                    bObjectPropertyModified = True
                End If
                .SetStringProperty(PTextBox.KEY_ORIENTATION, cmbOrientation.EditValue.ToString)
            End With
        End If
    End Sub

    ''' <summary>
    ''' The numeric editor value is stored as a string, so a value of 30 is kept and compared as
    ''' "30".
    ''' </summary>
    Private Sub CommitCharChange()
        Dim sender As Object
        sender = PCanvasLabel.Selected
        If TypeOf (sender) Is PTextBox Then
            With CType(sender, PTextBox)
                If Not .GetStringProperty(PTextBox.KEY_CHARACTERS) Is Nothing AndAlso _
                    .GetStringProperty(PTextBox.KEY_CHARACTERS).ToString.Trim() <> CType(NMCharLength.Value, String).Trim Then
                    bObjectPropertyModified = True
                End If
                .SetStringProperty(PTextBox.KEY_CHARACTERS, CType(NMCharLength.Value, String))
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns the designer to a blank new label: item and font cleared, default font size, 30
    ''' characters, canvas emptied and header controls re-enabled.
    ''' </summary>
    Private Sub InitLabelDesignControls()
        PrintItemLookupEdit.EditValue = String.Empty
        Me.txtFontSize.Text = DEFAULT_FONT_SIZE
        NMCharLength.Value = 30
        FontType.EditValue = String.Empty

        'Clear canvas.
        Me.PCanvasLabel.TextBoxes.Clear()
        Me.PCanvasLabel.Lines.Clear()
        Me.PCanvasLabel.PictureBoxes.Clear()
        ' Refresh repaints the canvas after its text box, line and picture collections are
        ' emptied.
        Me.PCanvasLabel.Refresh()

        txtLabelName.Text = String.Empty
        txtLabelName.Enabled = True
        OperationLookupEdit.Enabled = True
        OperationLookupEdit.Focus()

        cmbPrinterPaper.EditValue = String.Empty
        cmbPrinterPaper.Enabled = True
        cmbPaperOrientation.EditValue = String.Empty

        ' SelectedIndex 0 is set only when the list has items, since index 0 is out of range on an
        ' empty list.
        If Me.cmbPaperOrientation.Properties.Items.Count > 0 Then
            cmbPaperOrientation.SelectedIndex = 0
        End If

        If Me.cmbOrientation.Properties.Items.Count > 0 Then
            cmbOrientation.SelectedIndex = 0
        End If

        If Me.cmbPaperOrientation.Properties.Items.Count > 0 Then
            cmbPaperOrientation.SelectedIndex = 0
        End If

        If Me.cmbOrientation.Properties.Items.Count > 0 Then
            cmbOrientation.SelectedIndex = 0
        End If

        cmbPaperOrientation.Enabled = True
        MemoFreeText.Text = String.Empty
        cmbPrinter.EditValue = String.Empty
        cmbPrinter.Enabled = True
        ' The flag is cleared before ShowObjectProperty so the fresh blank design does not start
        ' out marked as changed.
        bObjectPropertyModified = False

        ShowObjectProperty()

    End Sub

    ''' <summary>
    ''' In the two new modes this appends a header row dated today, copies it into drLabelDesign and
    ''' switches to edit mode with the header locked. In edit mode it instead updates the printer
    ''' and date on the first undeleted row matching operation and label name.
    ''' </summary>
    Private Sub UpdateLabelDesignDataSet()
        Dim drNewLabel As DataRow
        Dim drRow As DataRow

        If Not dsLabelDesign Is Nothing AndAlso dsLabelDesign.Tables.Count > 0 Then
            If (sAddOrEditMode = FORM_DESIGNMODE_NEW_DO) Or (sAddOrEditMode = FORM_DESIGNMODE_NEW_NO_EDIT_LABEL) Then
                drNewLabel = dsLabelDesign.Tables(0).NewRow()
                drNewLabel(xtdbLabelPrinter.Operation) = OperationLookupEdit.EditValue.ToString
                drNewLabel(xtdbLabelPrinter.LabelName) = txtLabelName.Text.Trim
                drNewLabel(xtdbLabelPrinter.PrinterName) = cmbPrinter.EditValue.ToString
                drNewLabel(xtdbLabelPrinter.ModifiedDate) = Today
                dsLabelDesign.Tables(0).Rows.Add(drNewLabel)

                If Not drLabelDesign Is Nothing Then
                    ' In the no-edit-label mode the previous row object is replaced by a fresh
                    ' detached row before the copy, so the old object keeps its values.
                    If sAddOrEditMode = FORM_DESIGNMODE_NEW_NO_EDIT_LABEL Then
                        drLabelDesign = Nothing
                        drLabelDesign = dsLabelDesign.Tables(0).NewRow()
                    End If
                    ' ItemArray assignment copies the values, so drLabelDesign holds the same data
                    ' as the added row without being that row.
                    drLabelDesign.ItemArray = drNewLabel.ItemArray
                Else
                    ' NewRow creates a row with the table's schema that is not added to the table.
                    drLabelDesign = dsLabelDesign.Tables(0).NewRow()
                    drLabelDesign.ItemArray = drNewLabel.ItemArray
                End If

                ' After this switch the next save takes the edit branch and updates the row just
                ' added instead of appending a duplicate.
                sAddOrEditMode = FORM_DESIGNMODE_EDIT
                txtLabelName.Enabled = False
                OperationLookupEdit.Enabled = False
                cmbPrinter.Enabled = False
                cmbPrinterPaper.Enabled = False
                cmbPaperOrientation.Enabled = False
                Me.Text = My.Resources.String_FrmLabelDesigner_Edit_Label_Design_Text

            ElseIf sAddOrEditMode = FORM_DESIGNMODE_EDIT AndAlso Not drLabelDesign Is Nothing AndAlso drLabelDesign.ItemArray.Length > 0 Then
                drLabelDesign(xtdbLabelPrinter.ModifiedDate) = Today

                For Each drRow In dsLabelDesign.Tables(0).Rows
                    ' Deleted rows are skipped because reading a field of a deleted DataRow throws
                    ' an exception; the loop stops at the first match.
                    If drRow.RowState <> DataRowState.Deleted AndAlso _
                        drLabelDesign(xtdbLabelPrinter.Operation).ToString = drRow(xtdbLabelPrinter.Operation).ToString AndAlso _
                        drLabelDesign(xtdbLabelPrinter.LabelName).ToString = drRow(xtdbLabelPrinter.LabelName).ToString Then
                        drRow(xtdbLabelPrinter.ModifiedDate) = Today
                        drRow(xtdbLabelPrinter.PrinterName) = cmbPrinter.EditValue.ToString
                        Exit Sub
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns -1 at the first failing check after showing its message and focusing the control, or
    ''' 0 when all pass. Checks run in this order: operation, label name, printer, paper, paper
    ''' orientation, canvas content, then the first picture. With both name and printer blank, only
    ''' the name message appears.
    ''' </summary>
    Private Function ValidateLabelDesign() As Integer

        If OperationLookupEdit.EditValue Is Nothing OrElse OperationLookupEdit.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                       My.Resources.Msg_TOOLS_LABEL_001, _
                                       My.Resources.Msg_Title_ERR, _
                                       System.Windows.Forms.MessageBoxButtons.OK, _
                                       System.Windows.Forms.MessageBoxIcon.Error)
            OperationLookupEdit.Focus()
            Return -1
        End If

        If txtLabelName.Text.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                       My.Resources.Msg_TOOLS_LABEL_002, _
                                       My.Resources.Msg_Title_ERR, _
                                       System.Windows.Forms.MessageBoxButtons.OK, _
                                       System.Windows.Forms.MessageBoxIcon.Error)
            txtLabelName.Focus()
            Return -1
        End If

        If cmbPrinter.EditValue Is Nothing OrElse cmbPrinter.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                       My.Resources.Msg_TOOLS_LABEL_003, _
                                       My.Resources.Msg_Title_ERR, _
                                       System.Windows.Forms.MessageBoxButtons.OK, _
                                       System.Windows.Forms.MessageBoxIcon.Error)
            cmbPrinter.Focus()
            Return -1
        End If

        If cmbPrinterPaper.EditValue Is Nothing OrElse cmbPrinterPaper.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                       My.Resources.Msg_TOOLS_LABEL_004, _
                                       My.Resources.Msg_Title_ERR, _
                                       System.Windows.Forms.MessageBoxButtons.OK, _
                                       System.Windows.Forms.MessageBoxIcon.Error)
            cmbPrinterPaper.Focus()
            Return -1
        End If

        If cmbPaperOrientation.EditValue Is Nothing OrElse cmbPaperOrientation.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                       My.Resources.Msg_TOOLS_LABEL_005, _
                                       My.Resources.Msg_Title_ERR, _
                                       System.Windows.Forms.MessageBoxButtons.OK, _
                                       System.Windows.Forms.MessageBoxIcon.Error)
            cmbPaperOrientation.Focus()
            Return -1
        End If

        ' A label needs at least one text box or picture box; lines alone do not count.
        If PCanvasLabel.TextBoxes.Count = 0 AndAlso PCanvasLabel.PictureBoxes.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                       My.Resources.Msg_TOOLS_LABEL_006, _
                                       My.Resources.Msg_Title_ERR, _
                                       System.Windows.Forms.MessageBoxButtons.OK, _
                                       System.Windows.Forms.MessageBoxIcon.Error)
            PCanvasLabel.Focus()
            Return -1
        End If

        ' Only the first picture box is checked; it is also made the canvas selection so the
        ' missing picture can be set straight away.
        If PCanvasLabel.PictureBoxes.Count > 0 AndAlso PCanvasLabel.PictureBoxes(0).GetCurrentPicture() Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                       My.Resources.Msg_TOOLS_LABEL_007, _
                                       My.Resources.Msg_Title_ERR, _
                                       System.Windows.Forms.MessageBoxButtons.OK, _
                                       System.Windows.Forms.MessageBoxIcon.Error)
            PCanvasLabel.PictureBoxes(0).Focus()
            PCanvasLabel.Selected = PCanvasLabel.PictureBoxes(0)
            Return -1
        End If

        Return 0

    End Function

#End Region

#Region "Events"
    ''' <summary>
    ''' Closes the form on the Close button without saving or validating.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

End Class
