' Runs the label designer's canvas and preview. It wires up text boxes and a picture dropped onto
' PCanvasLabel, switches the property editors to suit the dropped item, sizes the canvas from the
' chosen printer paper, and builds a preview. Dropped items get PicMoved attached, so any later
' move or change marks the canvas modified; choosing a different paper also sets that flag and
' stores the paper size. Preview copies each text box's properties into dsLabelFormat's first
' table, stops at the first box missing a required value, and hands a copy to
' clsLabelPrintingEngine. Until paper validation has run, intPaperHeight and intPaperWidth stay
' zero and the preview carries those zeros.
Imports Chronos.CPM.Controls
Imports Chronos.CPM.Members
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms
Imports System.Drawing.Printing
Partial Public Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' dsLabelFormat's first table receives one row per text box for the preview. intPaperHeight and
    ''' intPaperWidth hold the paper height and width. strPaperOnEnter holds the paper value seen on
    ''' entering its combo.
    ''' </summary>
    Dim dsLabelFormat As DataSet
    Private intPaperHeight As Integer
    Private intPaperWidth As Integer
    ''' <summary>
    ''' Set to True by PicMoved and by cmbPrinterPaper_Validated when the paper value changes;
    ''' nothing in this part of the class sets it back to False.
    ''' </summary>
    Private bCanvasModified As Boolean
    Private strPaperOnEnter As String = String.Empty

    ''' <summary>
    ''' Wires up a newly dropped item according to the type carried in the drag data, then enables
    ''' or disables the property editors to match it.
    ''' </summary>
    Private Sub PCanvasLabel_DragDrop(ByVal c As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PCanvasLabel.DragDrop
        If e.Data.GetDataPresent(GetType(PTextBox).FullName, True) = True Then
            ' Handlers are attached only when the dragged box is not already in TextBoxes. A box
            ' that is already there, such as one dragged to a new spot, keeps the handlers it has
            ' and only resets the editors.
            If PCanvasLabel.TextBoxes.Contains(TryCast(e.Data.GetData(GetType(PTextBox).FullName), PTextBox)) = False Then

                ' Treats the last entry in TextBoxes as the newly placed box, so a count of three
                ' wires index 2.
                Dim i As Integer = PCanvasLabel.TextBoxes.Count - 1

                ' MouseDown and Move are events of the Control base class, hence the casts.
                ' ChangedMakeOnControl on the next line is the PTextBox event.
                AddHandler CType(PCanvasLabel.TextBoxes(i), System.Windows.Forms.Control).MouseDown, AddressOf LabelMouseDown
                AddHandler PCanvasLabel.TextBoxes(i).ControlDeleted, AddressOf LabelDeleted
                AddHandler CType(PCanvasLabel.TextBoxes(i), System.Windows.Forms.Control).Move, AddressOf PicMoved

                AddHandler PCanvasLabel.TextBoxes(i).ChangedMakeOnControl, AddressOf PicMoved
                ' Every new box starts with name "PTextBox" and both LineKind and PrintItem set to
                ' "Label", so the preview's PrintItem check passes until the user changes it.
                PCanvasLabel.TextBoxes(i).SetStringProperty(PTextBox.ptbTextProperties.Name, "PTextBox")
                PCanvasLabel.TextBoxes(i).SetStringProperty(PTextBox.ptbTextProperties.LineKind, "Label")
                PCanvasLabel.TextBoxes(i).SetStringProperty(PTextBox.ptbTextProperties.PrintItem, "Label")

                PCanvasLabel.TextBoxes(i).TextAlign = HorizontalAlignment.Left

                Call SetDefPropeties(True, PCanvasLabel.TextBoxes(i))
            Else
                Call SetDefPropeties(False, Nothing)
            End If


        ElseIf e.Data.GetDataPresent(GetType(PPictureBox).FullName, True) = True Then
            ' The canvas keeps one picture. If a drop leaves two or more in PictureBoxes, the user
            ' is told, and the last one, which is the one just dropped, is taken off the canvas.
            If PCanvasLabel.PictureBoxes.Count > 1 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_014, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Try
                    PCanvasLabel.Controls.Remove(PCanvasLabel.PictureBoxes(PCanvasLabel.PictureBoxes.Count - 1))
                Catch ex As IndexOutOfRangeException

                End Try

            Else

                ' Only index 0 is wired. With one picture present it is the dropped one.
                AddHandler PCanvasLabel.PictureBoxes(0).MouseDown, AddressOf LabelMouseDown
                AddHandler PCanvasLabel.PictureBoxes(0).ControlDeleted, AddressOf LabelDeleted
                AddHandler PCanvasLabel.PictureBoxes(0).ChangesMakeOnControl, AddressOf PicMoved
                AddHandler PCanvasLabel.PictureBoxes(0).Move, AddressOf PicMoved
                Call SetDefPropeties(False, PCanvasLabel.PictureBoxes(0))
            End If

        Else
            ' Any other drag data passes the sender through. It is not a PPictureBox, so
            ' SetDefPropeties takes its text-style branch with the text editors disabled.
            Call SetDefPropeties(False, c)

        End If

    End Sub

    ''' <summary>
    ''' c enables or disables the text-only editors. The picture branch runs only when c is False
    ''' and e is a PPictureBox; every other call, including a Nothing e, reopens the free text and
    ''' orientation editors, disables the picture buttons and selects the general properties tab.
    ''' </summary>
    Private Sub SetDefPropeties(ByVal c As Boolean, ByVal e As Object)
        PrintItemLookupEdit.Enabled = c
        txtFontSize.Enabled = c
        FontType.Enabled = c
        NMCharLength.Enabled = c

        If c = False AndAlso Not e Is Nothing AndAlso TypeOf e Is PPictureBox Then
            ' Clears the text settings shown so that no value from the previously selected text
            ' box appears while a picture is selected.
            PrintItemLookupEdit.EditValue = String.Empty
            txtFontSize.EditValue = String.Empty
            FontType.EditValue = String.Empty
            cmbOrientation.SelectedIndex = -1
            NMCharLength.Value = 30
            MemoFreeText.Enabled = False
            cmbOrientation.Enabled = False
            cmdSetPicture.Enabled = True
            cmdRemovePic.Enabled = True
            TabControlGroupProperties.SelectedTabPage = GroupTabPicProperties

        Else
            MemoFreeText.Enabled = True
            cmbOrientation.Enabled = True
            cmdSetPicture.Enabled = False
            cmdRemovePic.Enabled = False
            TabControlGroupProperties.SelectedTabPage = GroupTabProperties
        End If


    End Sub


    ''' <summary>
    ''' Checks operation, printer paper and label name in that order. It shows an error for the
    ''' first one that is blank or whitespace and returns False, and returns True only when all
    ''' three have a value.
    ''' </summary>
    Private Function CheckRequiredFields() As Boolean
        If OperationLookupEdit.EditValue Is Nothing OrElse _
            OperationLookupEdit.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_001, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        If cmbPrinterPaper.EditValue Is Nothing OrElse _
            cmbPrinterPaper.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_004, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        If txtLabelName.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_002, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Every move or change of a placed text box or picture sets bCanvasModified.
    ''' </summary>
    Private Sub PicMoved(ByVal c As Object, ByVal e As System.EventArgs)
        bCanvasModified = True
    End Sub


    ''' <summary>
    ''' Entering the free text memo runs CheckRequiredFields for its error message. The Return does
    ''' not block focus or editing.
    ''' </summary>
    Private Sub MemoFreeText_Enter(ByVal c As Object, ByVal e As System.EventArgs) Handles MemoFreeText.Enter
        If CheckRequiredFields() = False Then Return
    End Sub

    Private Sub MemoFreeText_Validated(ByVal c As Object, ByVal e As System.EventArgs) Handles MemoFreeText.Validated
        ' Free text made only of whitespace is not applied, so clearing the memo leaves the last
        ' applied text in place.
        If MemoFreeText.Text.Trim <> String.Empty Then
            ApplyFreeText()
        End If
    End Sub

    Private Sub cmbOrientation_Validated(ByVal c As Object, ByVal e As System.EventArgs) Handles cmbOrientation.Validated
        ' Orientation is applied only when the combo holds a non-empty value; a cleared combo
        ' changes nothing.
        If cmbOrientation.EditValue Is Nothing = False AndAlso _
                cmbOrientation.EditValue.ToString <> String.Empty Then
            ApplyOrientation()
        End If
    End Sub

    Private Sub cmbPrinterPaper_Enter(ByVal c As Object, ByVal e As System.EventArgs) Handles cmbPrinterPaper.Enter
        ' Stores the paper value on entry so Validated can tell whether the user picked a
        ' different paper. When the combo is empty, the value from the previous entry is kept.
        If Not cmbPrinterPaper.EditValue Is Nothing Then
            strPaperOnEnter = cmbPrinterPaper.EditValue.ToString
        End If

    End Sub


    Private Sub cmbPrinterPaper_Validated(ByVal c As Object, ByVal e As System.EventArgs) Handles cmbPrinterPaper.Validated
        If cmbPrinterPaper.EditValue IsNot Nothing AndAlso _
               cmbPrinterPaper.EditValue.ToString <> String.Empty Then
            ' strPaperOnEnter holds the value captured on entering the combo. A different trimmed value
            ' sets bCanvasModified.
            If strPaperOnEnter.Trim <> cmbPrinterPaper.EditValue.ToString.Trim Then bCanvasModified = True
            ' A fresh PrintDocument is used only to read the paper sizes of the printer named in
            ' cmbPrinter, so cmbPrinter must hold a value before the paper is validated.
            Dim pdForReadPaperSize As New Printing.PrintDocument
            pdForReadPaperSize.PrinterSettings.PrinterName = cmbPrinter.EditValue.ToString
            ' SelectedIndex is used directly as the index into PaperSizes, so the combo's items
            ' must be in the same order as that printer's paper sizes. A typed value that matches
            ' no item gives -1 and leaves the stored size and the canvas unchanged.
            If cmbPrinterPaper.SelectedIndex <> -1 Then

                ' PaperSize dimensions are in hundredths of an inch and are used as canvas pixels
                ' unchanged. A Letter sheet of 850 by 1100 gives a canvas 850 wide and 1100 high.
                intPaperHeight = pdForReadPaperSize.PrinterSettings.PaperSizes.Item(cmbPrinterPaper.SelectedIndex).Height
                intPaperWidth = pdForReadPaperSize.PrinterSettings.PaperSizes.Item(cmbPrinterPaper.SelectedIndex).Width
                PCanvasLabel.Size = New System.Drawing.Size(intPaperWidth, intPaperHeight)
            End If



        End If
    End Sub

    ''' <summary>
    ''' Builds an unsaved preview from the current canvas. It does not exit early on empty fields,
    ''' and it reads EditValue.ToString on the operation, orientation, paper and printer combos, so
    ''' those need values when it runs.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        If CheckLabelLayout() < 0 Then Exit Sub
        Dim tobjPrintEngine As clsLabelPrintingEngine
        Dim tobjPrintInfo As New clsPrintLabelInfo
        tobjPrintInfo.intCompanyID = SessionInfo.CompanyID
        tobjPrintInfo.PreviewOnly = True
        tobjPrintInfo.strLabelName = txtLabelName.Text.Trim
        tobjPrintInfo.strOperation = OperationLookupEdit.EditValue.ToString
        tobjPrintInfo.BarCodePrinterLandscape = cmbPaperOrientation.EditValue.ToString
        tobjPrintInfo.BarCodePrinterPaper = cmbPrinterPaper.EditValue.ToString
        tobjPrintInfo.BarCodePrinterName = cmbPrinter.EditValue.ToString
        tobjPrintInfo.BarCodePrinterPaperHeight = intPaperHeight
        tobjPrintInfo.BarCodePrinterPaperWidth = intPaperWidth
        ' Clears rows from any earlier preview, including a partial set left by an earlier run
        ' that stopped at an invalid box.
        dsLabelFormat.Tables(0).Rows.Clear()
        If PCanvasLabel.PictureBoxes.Count > 0 Then

            ' Only the first picture is sent, with its top-left position on the canvas. When it
            ' holds no image, the preview has no picture.
            Dim tmpPicture As System.Drawing.Image = PCanvasLabel.PictureBoxes(0).GetCurrentPicture
            If Not tmpPicture Is Nothing Then
                tobjPrintInfo.PreviewImage = tmpPicture
                tobjPrintInfo.PreviewImageX = PCanvasLabel.PictureBoxes(0).Location.X
                tobjPrintInfo.PreviewImagey = PCanvasLabel.PictureBoxes(0).Location.Y
            End If

        End If

        For Each tmpTestBox As PTextBox In PCanvasLabel.TextBoxes
            Dim dr As DataRow = dsLabelFormat.Tables(0).NewRow
            dr("PrintLabelKind") = "Label"
            dr("LabelName") = txtLabelName.Text
            dr("CompID") = SessionInfo.CompanyID

            dr("X") = tmpTestBox.Location.X
            dr("Y") = tmpTestBox.Location.Y
            ' Each row carries the paper size, not the size of the text box.
            dr("Height") = intPaperHeight
            dr("Width") = intPaperWidth
            dr("printer") = cmbPrinter.EditValue.ToString
            dr("OPCode") = OperationLookupEdit.EditValue.ToString()
            dr("PrinterPaper") = cmbPrinterPaper.EditValue.ToString
            dr("PrinterOrientation") = cmbPaperOrientation.EditValue.ToString
            ' Every text box needs a print item. The first box without one stops the whole
            ' preview, after a warning and a move of focus to the box and then to the matching
            ' editor, so the user lands on the field to fix.
            If Not tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.PrintItem) Is Nothing AndAlso _
                tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.PrintItem).ToString.Trim <> String.Empty Then
                dr("PrintItem") = tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.PrintItem).ToString()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_009, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                tmpTestBox.Focus()
                PrintItemLookupEdit.Focus()
                Exit Sub
            End If

            If Not tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.FontType) Is Nothing AndAlso _
                tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.FontType).ToString.Trim <> String.Empty Then
                dr("FontType") = tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.FontType).ToString()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_010, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                tmpTestBox.Focus()
                FontType.Focus()

                Exit Sub
            End If

            If Not tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.FontSize) Is Nothing AndAlso _
                tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.FontSize).ToString.Trim <> String.Empty Then
                ' The stored font size string is converted to Integer. A value that is not numeric
                ' throws here rather than showing a warning.
                dr("FontSize") = CType(tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.FontSize).ToString, Integer)

            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_013, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                tmpTestBox.Focus()
                txtFontSize.Focus()
                Exit Sub
            End If


            If Not tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.Transparency) Is Nothing AndAlso _
                tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.Transparency).ToString.Trim <> String.Empty Then
                dr("Transparency") = tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.Transparency).ToString

            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_011, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                tmpTestBox.Focus()
                NMCharLength.Focus()
                Exit Sub
            End If


            ' OverFlowLabel and AutoMultiLine are optional. When they are blank, the columns keep
            ' the DataTable's default for a new row.
            If Not tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.OverFlowLable) Is Nothing AndAlso _
                tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.OverFlowLable).ToString.Trim <> String.Empty Then
                dr("OverFlowLabel") = tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.OverFlowLable).ToString.Trim
            End If

            If Not tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.AutoSizeHeight) Is Nothing AndAlso _
                tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.AutoSizeHeight).ToString.Trim <> String.Empty Then
                ' The stored string goes through VB's Boolean conversion, so "True" and "False"
                ' work and other text throws.
                dr("AutoMultiLine") = CType(tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.AutoSizeHeight).ToString, Boolean)
            End If

            If Not tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.Orientation) Is Nothing AndAlso _
                tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.Orientation).ToString.Trim <> String.Empty Then
                dr("Orientation") = tmpTestBox.GetStringProperty(PTextBox.ptbTextProperties.Orientation).ToString
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_012, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                tmpTestBox.Focus()
                cmbOrientation.Focus()
                Exit Sub
            End If

            dsLabelFormat.Tables(0).Rows.Add(dr)
        Next

        ' A copy of the DataSet goes to the engine, so the next preview clearing dsLabelFormat
        ' does not change the data already handed over.
        tobjPrintInfo.LabelFormat = dsLabelFormat.Copy
        Me.Cursor = Cursors.WaitCursor
        tobjPrintEngine = New clsLabelPrintingEngine
        Select Case tobjPrintEngine.PrintLabelByName(SessionInfo.DBConnection, tobjPrintInfo)
            Case clsLabelPrintingEngine.PrintStatus.Success

                ' On success the engine has filled PreviewDoc, which the preview dialog shows
                ' modally. The cursor is reset only after the dialog closes.
                LabelPreviewDialog.Document = tobjPrintInfo.PreviewDoc
                LabelPreviewDialog.ShowDialog()
            ' Each failure status shows its own error and restores the cursor before leaving. A
            ' status not listed here falls through to the reset after End Select.
            Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
        End Select
        Me.Cursor = Cursors.Default

    End Sub


End Class
