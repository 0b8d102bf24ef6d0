' Validates a label layout drawn on PCanvasLabel and saves it as label-format records, one per
' text box, with the canvas and its first picture stored as blobs. cmdSave_Click calls SaveData,
' which checks the label name, printer and paper choices and then calls CheckData for the required
' text-box properties. The blob ids are kept in the Oid and PictOID fields between saves, so each
' save deletes the previous blobs before creating new ones. Records are added to one
' clsLabelLibrary instance and written by a single Save call, whose EditState result picks the
' message shown and decides whether CloseInit runs.
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Chronos.CPM.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports System.Text
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraUserDesigner
Partial Public Class XtraFrmLabelDesigner
    Inherits XtraForm

#Region "Private Variables"
    ''' <summary>New, Modify or Copy: the mode the designer was opened in (TableMode).</summary>
    Private Property Mode As String
        Get
            ' Reads and writes go straight to TableMode, so Mode and TableMode always hold the
            ' same value.
            Return TableMode
        End Get
        Set(ByVal value As String)
            TableMode = value
        End Set
    End Property
    ''' <summary>
    ''' Row of the label being edited; SaveData reads its LabelName in EditMode to tell whether the
    ''' user renamed the label.
    ''' </summary>
    Private drEdit As DataRow
    ''' <summary>
    ''' In NewMode and NewCopyMode SaveData replaces this with a fresh sequence value; in EditMode
    ''' the existing value is reused, so every saved record shares one label id.
    ''' </summary>
    Private LabelID As Integer
    ''' <summary>
    ''' Blob id of the stored canvas picture, 0 when there is none; a nonzero value is deleted
    ''' before the next picture is stored.
    ''' </summary>
    Dim PictOID As Long
    ''' <summary>
    ''' Blob id of the serialized canvas; every record of the label carries it as lngLabelOID, and a
    ''' nonzero value is deleted on the next save.
    ''' </summary>
    Private Oid As Long
    ''' <summary>
    ''' Written to each record as intPaperHeight.
    ''' </summary>
    Dim PrinterX As Integer
    ''' <summary>
    ''' Written to each record as intPaperWidth.
    ''' </summary>
    Dim PrinterY As Integer
    ''' <summary>
    ''' Cleared only after Save reports Success.
    ''' </summary>
    Dim KeepState As Boolean

#End Region

    ''' <summary>
    ''' Returns -1 at the first text box missing a required property, after warning the user and
    ''' selecting that box on the canvas so they can fix it; returns 0 when every box passes or
    ''' there are no boxes. A property counts as missing when it is Nothing or only whitespace.
    ''' </summary>
    Private Function CheckData() As Integer
        For Each ctlLabel As PTextBox In PCanvasLabel.TextBoxes
            If ctlLabel.GetStringProperty("LabelFont") Is Nothing OrElse (ctlLabel.GetStringProperty("LabelFont").ToString.Trim) = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_009, My.Resources.Msg_Title_WAR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Return -1
            End If

            If ctlLabel.GetStringProperty("LabelType") Is Nothing OrElse (ctlLabel.GetStringProperty("LabelType").ToString.Trim) = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_010, My.Resources.Msg_Title_WAR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Return -1
            End If

            If ctlLabel.GetStringProperty("ParamValue") Is Nothing OrElse (ctlLabel.GetStringProperty("ParamValue").ToString.Trim) = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_013, My.Resources.Msg_Title_WAR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Return -1
            End If

            If ctlLabel.GetStringProperty("Font") Is Nothing OrElse (ctlLabel.GetStringProperty("Font").ToString.Trim) = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_011, My.Resources.Msg_Title_WAR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Return -1
            End If

            If ctlLabel.GetStringProperty("charlimit") Is Nothing OrElse (ctlLabel.GetStringProperty("charlimit").ToString.Trim) = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_012, My.Resources.Msg_Title_WAR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Return -1
            End If

            If ctlLabel.GetStringProperty("ParamType") Is Nothing OrElse (ctlLabel.GetStringProperty("ParamType").ToString.Trim) = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_009, My.Resources.Msg_Title_WAR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Return -1
            End If

            If ctlLabel.GetStringProperty("Orientation") Is Nothing OrElse (ctlLabel.GetStringProperty("Orientation").ToString.Trim) = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_012, My.Resources.Msg_Title_WAR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Return -1
            End If

        Next

        Return 0
    End Function
    ''' <summary>
    ''' Returns True only when Save reports Success, or a state none of the branches below handles.
    ''' Every early exit returns False, including the Exit Function paths, because an unassigned
    ''' Boolean function result is False.
    ''' </summary>
    Private Function SaveData() As Boolean

        If Not SaveValidationData() Then
            Return False
        End If

        Dim LabelState As String
        Dim sLabelName As String = String.Empty

        ' A whitespace-only name is treated as empty and rejected with Msg_TOOLS_LABEL_002.
        If txtLabelName.Text.Trim <> String.Empty Then
            If Mode = XMode.NewMode Or Mode = XMode.NewCopyMode Then
                ' A negative result from CheckLabelNameDuplicate means the name is already used in
                ' this company; focus returns to the name box with its text selected for retyping.
                If Common.CheckLabelNameDuplicate(g_User.ConnectionString, txtLabelName.Text, g_User.CompanyID) < 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_LABEL_NAME_IN_USE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtLabelName.Focus()
                    txtLabelName.SelectAll()
                    Return False
                End If
            ElseIf Mode = XMode.EditMode Then
                ' An edited label is checked for duplicates only when its trimmed name differs
                ' from the stored one, so saving without a rename does not clash with the label's
                ' own record.
                If txtLabelName.Text.Trim <> drEdit("LabelName").ToString.Trim Then
                    If Common.CheckLabelNameDuplicate(g_User.ConnectionString, txtLabelName.Text, g_User.CompanyID) < 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_LABEL_NAME_IN_USE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtLabelName.Focus()
                        txtLabelName.SelectAll()
                        Return False
                    End If
                End If
            End If
            sLabelName = txtLabelName.Text.Trim
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_002, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim sPrinterName As String = String.Empty

        ' Both the printer and paper source must be chosen before any sequence number is taken or
        ' any blob is created.
        If cmbPrinter.EditValue.ToString = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_003, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        sPrinterName = cmbPrinter.EditValue.ToString

        'Log/3339/20090902/User should at least select 1 printer paper
        If cmbPrinterPaper.EditValue.ToString = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_004, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim strPaperSource As String = cmbPrinterPaper.EditValue.ToString


        Dim MyLabel As New clsLabelLibrary(g_User.ConnectionString)

        Dim objSaveData As New clsLabelLibrary.LabelFormatTable
        objSaveData = Nothing

        ' New and copied labels take the next tblLabelList sequence value, so a copy never
        ' overwrites its source label; EditMode leaves LabelID unchanged.
        If Mode = XMode.NewCopyMode Or Mode = XMode.NewMode Then
            LabelID = Common.GetSeqByName(g_User.ConnectionString, "tblLabelList", g_User.CompanyID, Nothing)
        ElseIf Mode = XMode.EditMode Then
        End If


        ' Runs after the sequence value is taken, so a failed property check can still consume a
        ' LabelID.
        If CheckData() < 0 Then
            Me.Cursor = Cursors.Default
            Exit Function
        End If

        ' A canvas with neither text boxes nor lines has nothing to save and is rejected before
        ' any blob work.
        If PCanvasLabel.TextBoxes.Count = 0 AndAlso PCanvasLabel.Lines.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_008, My.Resources.Msg_Title_ERR, _
                             MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        ' -- thumbnail & picture properties data
        If Oid <> Nothing Then
            ' The previous canvas blob is deleted before the new one is created. Because the
            ' text-box checks run later, a failure there still leaves Oid pointing at the newly
            ' created blob.
            g_User.DeleteBlob(Oid)
            Oid = 0
        End If

        Dim objLS As MemoryStream
        ' The whole canvas layout is serialized into a single stream and stored as one blob; the
        ' per-box records below only repeat its id.
        objLS = PCanvasLabel.Serialize()

        Oid = g_User.CreateBlob(objLS)

        ' Only PictureBoxes(0) is stored; any further picture boxes are not written to a record.
        If PCanvasLabel.PictureBoxes.Count > 0 Then
            ' -- canvas picture
            Dim bm As Image = PCanvasLabel.PictureBoxes(0).GetCurrentPicture
            ' The old picture blob is removed and PictOID is reset to 0 before the new image is
            ' stored, so PictOID stays 0 when the box has no image or CreateImageBlob returns -1.
            If PictOID <> Nothing Then g_User.DeleteBlob(PictOID)
            PictOID = 0
            If bm IsNot Nothing Then
                Dim objID As Long = g_User.CreateImageBlob(bm)
                If objID <> -1 Then
                    PictOID = objID

                    objSaveData.intLabelID = LabelID
                    objSaveData.intPictureOid = PictOID
                    objSaveData.strLabelType = "PICTURE"
                    objSaveData.strLabelName = sLabelName
                    objSaveData.intCompanyID = g_User.CompanyID

                    objSaveData.intPosX = PCanvasLabel.PictureBoxes(0).Location.X
                    objSaveData.intPosY = PCanvasLabel.PictureBoxes(0).Location.Y

                    objSaveData.intPaperHeight = PrinterX
                    objSaveData.intPaperWidth = PrinterY

                    objSaveData.strPrinterName = sPrinterName
                    objSaveData.strPrintFuncType = OperationLookupEdit.EditValue.ToString
                    objSaveData.lngLabelOID = Oid
                    objSaveData.strPaperSource = cmbPrinterPaper.EditValue.ToString

                    'Log/3339/20090902/save right printer paper orientation
                    objSaveData.strPaperOrientation = cmbPaperOrientation.EditValue.ToString

                    'Log/3373/20090923/Save as Flag as Textbox
                    objSaveData.StrPrintItemType = "NORMAL_LABEL"

                    MyLabel.AddLabelFormatTable(objSaveData)
                End If
            End If
        Else
            ' Without a picture box PictOID is 0, and every text-box record below carries that 0
            ' as intPictureOid.
            PictOID = 0
        End If

        For Each ctlLabel As PTextBox In PCanvasLabel.TextBoxes
            ' Each text box gets its own record; the label-wide values such as LabelID, Oid,
            ' printer, paper source and orientation are repeated on every record.
            objSaveData = New clsLabelLibrary.LabelFormatTable

            objSaveData.intLabelID = LabelID
            objSaveData.intPictureOid = PictOID
            objSaveData.strLabelType = "TEXTBOX"
            objSaveData.strLabelName = sLabelName
            objSaveData.intCompanyID = g_User.CompanyID

            objSaveData.intPosX = ctlLabel.Location.X
            objSaveData.intPosY = ctlLabel.Location.Y

            objSaveData.intPaperHeight = PrinterX
            objSaveData.intPaperWidth = PrinterY

            objSaveData.strPrinterName = sPrinterName
            ' Common.GetString is used here to read the operation value.
            objSaveData.strPrintFuncType = Common.GetString(OperationLookupEdit.EditValue)
            objSaveData.lngLabelOID = Oid

            objSaveData.strPaperSource = cmbPrinterPaper.EditValue.ToString

            'Log/3339/20090902/save right printer paper orientation
            objSaveData.strPaperOrientation = cmbPaperOrientation.EditValue.ToString

            'Log/3373/20090923/Save as Flag as Textbox
            If ctlLabel.GetStringProperty("ParamType") IsNot Nothing AndAlso (ctlLabel.GetStringProperty("ParamType").ToString.Trim) <> String.Empty Then
                objSaveData.StrPrintItemType = ctlLabel.GetStringProperty("ParamType").ToString()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_009, My.Resources.Msg_Title_WAR, _
                                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Me.Cursor = Cursors.Default
                Return False
            End If

            If ctlLabel.GetStringProperty("LabelFont") IsNot Nothing AndAlso (ctlLabel.GetStringProperty("LabelFont").ToString.Trim) <> String.Empty Then
                objSaveData.strFontType = ctlLabel.GetStringProperty("LabelFont").ToString()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_010, My.Resources.Msg_Title_WAR, _
                                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Me.Cursor = Cursors.Default
                Return False
            End If

            'Log/3380/20090924/Whenever user not enter any fontsize then prompt
            If ctlLabel.GetStringProperty("Font") IsNot Nothing AndAlso (ctlLabel.GetStringProperty("Font").ToString.Trim) <> String.Empty Then
                ' CInt turns a font size such as "12" into 12; a non-numeric string throws instead
                ' of showing a warning.
                objSaveData.intFontSize = CInt(ctlLabel.GetStringProperty("Font").ToString())
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_013, My.Resources.Msg_Title_WAR, _
                                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Me.Cursor = Cursors.Default
                Return False
            End If

            'Log/3337/20090902/Save Character limit
            If ctlLabel.GetStringProperty("charlimit") IsNot Nothing AndAlso (ctlLabel.GetStringProperty("charlimit").ToString.Trim) <> String.Empty Then

                ' CDec turns a limit such as "20" into 20; non-numeric text throws.
                objSaveData.intCharLimit = CDec(ctlLabel.GetStringProperty("charlimit").ToString())
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_011, My.Resources.Msg_Title_WAR, _
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Me.Cursor = Cursors.Default
                Return False
            End If

            'Log/3339/20090902/save string value to allow display free text
            If ctlLabel.GetStringProperty("StringValue") IsNot Nothing AndAlso (ctlLabel.GetStringProperty("StringValue").ToString.Trim) <> String.Empty Then
                objSaveData.strFreeText = ctlLabel.GetStringProperty("StringValue").ToString.Trim
            End If

            'Log/3339/20090902/save checkdigit value to allow user display check digit barcode
            If ctlLabel.GetStringProperty("checkdigit") IsNot Nothing AndAlso (ctlLabel.GetStringProperty("checkdigit").ToString.Trim) <> String.Empty Then
                ' CBool accepts values such as "True" or "False"; text it cannot convert throws.
                objSaveData.bPrintbarCode = CBool(ctlLabel.GetStringProperty("checkdigit").ToString)
            End If

            'Log/3339/20090902/save orientation vlue to allowu user display label vs barcode
            If ctlLabel.GetStringProperty("Orientation") IsNot Nothing AndAlso (ctlLabel.GetStringProperty("Orientation").ToString.Trim) <> String.Empty Then
                objSaveData.strOrientation = ctlLabel.GetStringProperty("Orientation").ToString
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_012, My.Resources.Msg_Title_WAR, _
                                  MessageBoxButtons.OK, MessageBoxIcon.Warning)
                PCanvasLabel.Selected = ctlLabel
                Me.Cursor = Cursors.Default
                Return False
            End If

            MyLabel.AddLabelFormatTable(objSaveData)
        Next

        ' A single Save call handles every record added above.
        LabelState = MyLabel.Save()

        ' Each failure state shows the same save-failed message with the state's name added to the
        ' title, so the user and support can tell them apart.
        If LabelState = clsLabelLibrary.EditState.Failed Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR & ": EditState.Failed", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf LabelState = clsLabelLibrary.EditState.DataExists Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR & ": EditState.DataExists", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf LabelState = clsLabelLibrary.EditState.Duplicate Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR & ": EditState.Duplicate", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf LabelState = clsLabelLibrary.EditState.Success Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            KeepState = False
        End If

        CloseInit()

        Return True
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The Boolean result is ignored; SaveData shows its own messages for every outcome it
        ' handles.
        SaveData()
    End Sub

End Class
