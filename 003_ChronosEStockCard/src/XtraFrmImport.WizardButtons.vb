' Runs a step-by-step import wizard on a DevExpress form. The steps are panels for file type,
' settings, sheet, table and column mapping, and only one is visible at a time; Next and Back
' choose the following step by testing which panel is visible. Next checks the paths, loads sheet
' or table lists, and reads the file into pListLines and pListColumnNames. It then rebuilds
' lvColumn and the first table of pOPSet with one entry per source column. Map pairs each source
' column with a target picked in cbxColumn, and Finish hands everything to WriteData. DataNames
' must stay index-aligned with lstboxTable, because the selected table is always read as
' DataNames(lstboxTable.SelectedIndex).
Imports Chronos.Prompt
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Text

Partial Public Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

    'Logic Declaration
    Private DataNames As ArrayList
    ''' <summary>
    ''' Upper bound for the column-list loop: one lvColumn item and one pOPSet row are built for
    ''' each index from 0 to pTotalColumn - 1, so it must match the data just read.
    ''' </summary>
    Private pTotalColumn As Integer
    ''' <summary>
    ''' Replaced by a new list before every read; when the header box is checked, element 0 is read
    ''' as a String array of header names indexed by column.
    ''' </summary>
    Private pListColumnNames As ArrayList
    ''' <summary>
    ''' Replaced by a new list before each read and passed to ReadAllLine or GetDataRecordNeo to be
    ''' filled.
    ''' </summary>
    Private pListLines As ArrayList
    ''' <summary>
    ''' Set to False on the sheet path just before AddsheetList is called. When True, it skips the
    ''' empty-sheet warning, the line-by-line text read and the Back-to-sheet step, and enables the
    ''' tab delimiter for the Res000411 type.
    ''' </summary>
    Private is_ExcelImport As Boolean

    ''' <summary>
    ''' The loop clears Tables(0) but adds rows to Tables("Column"), so both must name the same
    ''' table; item 0 holds the source column name and item 1 starts empty.
    ''' </summary>
    Private pOPSet As DataSet
    ''' <summary>
    ''' Gives read access to m_ProgressForm; only used between ShowProgress and EndProgress, where
    ''' the bar moves in steps of 20.
    ''' </summary>
    Private ReadOnly Property frmProgress As XtrafrmProgress
        Get
            Return m_ProgressForm
        End Get
    End Property

#Region "Control Event"

    ''' <summary>
    ''' Advances one step, testing panels in the order file type, settings, sheet, table; the column
    ''' panel branch does nothing because Finish takes over there.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim temp_Delimiter As Char
        Try
            If pnlFileType.Visible = True Then
                ' For this type the header box is forced on and locked, so the first record is
                ' always treated as column names.
                If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000433) Then
                    chkHeader.Checked = True
                    chkHeader.Enabled = False
                End If

                pnlSetting.Visible = True
                pnlSetting.BringToFront()
                ' Every panel is moved to the file type panel's location so all steps appear in
                ' the same place.
                pnlSetting.Location = pnlFileType.Location
                pnlFileType.Visible = False
                cmdBack.Visible = True
                ' The delimiter group is shown only for this type; otherwise focus goes to the
                ' header box if it can take focus, else to the path box.
                If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000434) Then
                    gcSetting.Visible = True
                    cbxDelimiter.Focus()
                Else
                    gcSetting.Visible = False
                    If chkHeader.CanFocus Then
                        chkHeader.Focus()
                    Else
                        txtImportPath.Focus()
                    End If
                End If
            ElseIf pnlSetting.Visible = True Then
                If txtImportPath.Text.Trim = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel,
                                        My.Resources.Msg_TOOLS_IMPORT_FIND_FILE_PATH, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtImportPath.Focus()
                    Exit Sub
                End If
                ' An export path is required only when writing errors to a file is enabled; both
                ' checks show the same message.
                If (chkErrorFile.Checked = True) AndAlso (txtExportPath.Text.Trim = String.Empty) Then
                    XtraMessageBox.Show(LookAndFeel,
                                        My.Resources.Msg_TOOLS_IMPORT_FIND_FILE_PATH, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtExportPath.Focus()
                    Exit Sub

                End If
                ' This type passes through the sheet step: AddsheetList fills lstboxSheet, and a
                ' False result or an empty list keeps the wizard on the settings panel.
                If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000435) Then
                    is_ExcelImport = False
                    If AddsheetList(txtImportPath.Text.Trim) = True Then
                        If (lstboxSheet.Items.Count = 0) And (Not is_ExcelImport) Then
                            XtraMessageBox.Show(LookAndFeel,
                             My.Resources.Msg_TOOLS_IMPORT_SHEET_NOT_FOUND, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                    pnlSheet.Visible = True
                    pnlSheet.BringToFront()
                    pnlSetting.Visible = False
                    pnlSheet.Location = pnlFileType.Location
                    cmdBack.Visible = True
                    lstboxSheet.Focus()
                    Exit Sub
                ElseIf GetTable(GlobalVariables.gv_ComboCandidates) = True Then
                    If lstboxTable.Items.Count = 0 Then
                        XtraMessageBox.Show(LookAndFeel,
                         My.Resources.Msg_TOOLS_IMPORT_TABLE_NOT_FOUND, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
                pnlTable.Visible = True
                pnlTable.BringToFront()
                pnlSetting.Visible = False
                pnlTable.Location = pnlFileType.Location
                cmdBack.Visible = True
                lstboxTable.Focus()
            ElseIf pnlSheet.Visible = True Then
                ' Once a sheet is chosen, the target tables are loaded exactly as the settings
                ' step does for the other types.
                If GetTable(GlobalVariables.gv_ComboCandidates) = True Then
                    If lstboxTable.Items.Count = 0 Then
                        XtraMessageBox.Show(LookAndFeel,
                         My.Resources.Msg_TOOLS_IMPORT_TABLE_NOT_FOUND, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
                pnlTable.Visible = True
                pnlTable.BringToFront()
                pnlSheet.Visible = False
                pnlTable.Location = pnlFileType.Location
                cmdBack.Visible = True
                lstboxTable.Focus()
            ElseIf pnlTable.Visible = True Then
                ' Only three target names reach the check at xxx: the Res000447 and Res000449
                ' names fall through to it and the Res000448 name jumps to it. Every other name
                ' jumps to xxxx and skips the check.
                If DataNames(lstboxTable.SelectedIndex).ToString.Trim <> prompt.GetString(Res000447) Then
                    If DataNames(lstboxTable.SelectedIndex).ToString.Trim = prompt.GetString(Res000448) Then GoTo xxx
                    If DataNames(lstboxTable.SelectedIndex).ToString.Trim <> prompt.GetString(Res000449) Then GoTo xxxx
                End If
' The VB And evaluates both sides, so chkTable runs even when gv_initCompIsSQL is False; a False
' result on a SQL company closes the whole form rather than returning to the wizard.
xxx:            If gv_initCompIsSQL And Not chkTable(DataNames(lstboxTable.SelectedIndex).ToString.Trim) Then
                    Me.Close()
                    Exit Sub
                End If
xxxx:           ShowProgress()
                frmProgress.SetProgressValue(20)
                pListColumnNames = New ArrayList
                ' On the plain-text path the file is read line by line; if the read fails, the
                ' progress form closes and the table panel stays visible.
                If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000434) And (Not is_ExcelImport) Then

                    pListLines = New ArrayList

                    'txt file import
                    If Not ReadAllLine(pListLines, txtImportPath.Text.Trim) Then
                        Call EndProgress()
                        Exit Sub
                    End If

                Else


                    ' For this type the delimiter is the first character of the chosen
                    ' cbxDelimiter entry, so an entry starting with ";" gives ';'. Other types use
                    ' a fixed comma, tab or pipe, and an unmatched type leaves temp_Delimiter at
                    ' Char's default ChrW(0).
                    If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000435) Then
                        temp_Delimiter = CChar(Microsoft.VisualBasic.Left(cbxDelimiter.Items(cbxDelimiter.SelectedIndex).ToString, 1))

                    ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000436) Then
                        temp_Delimiter = ","
                    ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000437) Then
                        temp_Delimiter = ","
                    ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000438) Then
                        temp_Delimiter = ControlChars.Tab
                    ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000439) Then
                        temp_Delimiter = ControlChars.Tab
                    ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000440) Then
                        temp_Delimiter = "|"
                    ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000411) And is_ExcelImport Then
                        temp_Delimiter = ControlChars.Tab
                    End If

                    pListLines = New ArrayList

                    ' GetDataRecordNeo splits the records on temp_Delimiter; a False result ends
                    ' progress and leaves the table panel showing.
                    If GetDataRecordNeo(pListLines, temp_Delimiter) = False Then Call EndProgress() : Exit Sub

                End If

                frmProgress.SetProgressValue(40)
                ' The column list and the mapping table are rebuilt from scratch each time this
                ' step runs, so mappings made before going Back are discarded.
                lvColumn.Items.Clear()

                pOPSet.Tables(0).Rows.Clear()

                For i As Integer = 0 To pTotalColumn - 1
                    Dim dr As DataRow = pOPSet.Tables(0).NewRow()

                    ' With a header, name i of the first header array goes through
                    ' RemoveSQLInjection for both the list and the row; without one, names are
                    ' numbered from 1, so i = 0 gives "Column 1".
                    If chkHeader.Checked = True Then
                        lvColumn.Items.Add(GlobalVariables.RemoveSQLInjection((CType(pListColumnNames(0), String()))(i)))
                        dr.Item(0) = GlobalVariables.RemoveSQLInjection((CType(pListColumnNames(0), String()))(i))
                    Else
                        lvColumn.Items.Add("Column " & CStr(i + 1))
                        dr.Item(0) = "Column " & CStr(i + 1)
                    End If
                    dr.Item(1) = ""
                    ' The second sub item holds the mapped target column, filled in later by
                    ' cmdMap_Click.
                    lvColumn.Items(i).SubItems.Add(String.Empty)
                    pOPSet.Tables("Column").Rows.Add(dr)
                Next

                ' AcceptChanges marks the freshly added rows as unchanged, so the table starts
                ' with no pending Added rows.
                pOPSet.Tables(0).AcceptChanges()

                frmProgress.SetProgressValue(60)

                ' GetImportColumn loads the target columns of the selected table; a False result
                ' ends progress and stays on the table panel.
                If GetImportColumn(GlobalVariables.gv_ComboCandidates, DataNames(lstboxTable.SelectedIndex).ToString) = False Then Call EndProgress() : Exit Sub
                frmProgress.SetProgressValue(80)

                pnlColumn.Visible = True
                pnlColumn.BringToFront()
                pnlColumn.Location = pnlFileType.Location
                pnlTable.Visible = False
                ' The column panel is the last step, so Finish replaces Next.
                cmdFinish.Visible = True
                cmdNext.Visible = False
                lvColumn.Focus()

                ' Selecting the first item raises ItemSelectionChanged, which repaints the focused
                ' row.
                If lvColumn.Items.Count > 0 Then
                    lvColumn.Items(0).Selected = True
                End If

                Call EndProgress()

                Me.GridViewImport.Focus()

            ElseIf pnlColumn.Visible = True Then
            End If

        Catch ex As Exception
            ' Any exception shows its message and closes the progress form; panel changes made
            ' before the failure are not undone.
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call EndProgress()
        End Try
    End Sub

    ''' <summary>
    ''' Steps back one panel. From the table panel it returns to the sheet panel only for the
    ''' Res000446 type outside Excel import, and otherwise to settings.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        If pnlSetting.Visible = True Then
            pnlFileType.Visible = True
            pnlFileType.BringToFront()
            pnlSetting.Visible = False
            cmdBack.Visible = False
            lstboxFileType.Focus()
        ElseIf pnlTable.Visible = True Then

            If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000446) And (Not is_ExcelImport) Then
                pnlSheet.Visible = True
                pnlSheet.BringToFront()
                lstboxSheet.Focus()
            Else
                pnlSetting.Visible = True
                pnlSetting.BringToFront()
                ' Focus falls back from the delimiter box, to the header box, to the path box,
                ' depending on which can take focus.
                If cbxDelimiter.CanFocus Then
                    cbxDelimiter.Focus()
                ElseIf chkHeader.CanFocus Then
                    chkHeader.Focus()
                Else
                    txtImportPath.Focus()
                End If
            End If
            pnlTable.Visible = False
            cmdFinish.Visible = False
            cmdNext.Visible = True
        ElseIf pnlColumn.Visible = True Then
            pnlTable.Visible = True
            pnlTable.BringToFront()
            pnlTable.Location = pnlFileType.Location
            pnlColumn.Visible = False
            cmdFinish.Visible = False
            cmdNext.Visible = True
            lstboxTable.Focus()
        ElseIf pnlSheet.Visible = True Then
            pnlSetting.Visible = True
            pnlSetting.BringToFront()
            pnlSheet.Visible = False
            cmdFinish.Visible = False
            cmdNext.Visible = True
            txtImportPath.Focus()
        End If
    End Sub

    Private Sub cmdMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMap.Click
        ' Does nothing unless a row has focus and a target column is chosen.
        If lvColumn.FocusedItem IsNot Nothing AndAlso cbxColumn.SelectedIndex <> -1 Then
            lvColumn.Items(lvColumn.FocusedItem.Index).SubItems(1).Text = cbxColumn.Text.ToString.Trim
            lvColumn.Items(lvColumn.FocusedItem.Index).Checked = True

            ' After the next row takes focus, FocusedItem refers to that row, so the following
            ' line selects it; mapping row 2 of 5 moves on to row 3, and the last row stays put.
            If lvColumn.FocusedItem.Index < lvColumn.Items.Count - 1 Then
                lvColumn.Items(lvColumn.FocusedItem.Index + 1).Focused = True
                lvColumn.Items(lvColumn.FocusedItem.Index).Selected = True
            End If
            lvColumn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the focused row is painted cyan and all others go back to the default colour, whichever
    ''' item raised the event.
    ''' </summary>
    Private Sub lvColumn_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvColumn.ItemSelectionChanged
        If lvColumn.FocusedItem IsNot Nothing Then
            For i As Integer = 0 To lvColumn.Items.Count - 1
                If i = lvColumn.FocusedItem.Index Then lvColumn.Items(i).BackColor = Color.Cyan Else lvColumn.Items(i).BackColor = Color.Empty
            Next
        End If
    End Sub

    Private Sub cmdFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        Dim successRow As Integer = 0
        Dim errorRow As Integer = 0
        Dim totalRow As Integer = 0
        Dim errorFile As String = ""

        ' The four locals are passed to WriteData and read afterwards to build the summary; on
        ' failure the form stays open and shows errorFile.
        If WriteData(GlobalVariables.gv_ComboCandidates, totalRow, successRow, errorRow, errorFile) = True Then
            ' Only the literal names Product, Customer and Supplier update a count on the main
            ' form; any other table just gets the summary.
            Select Case DataNames(lstboxTable.SelectedIndex).ToString
                Case "Product"
                    GlobalVariables.gv_frmMain.SetProductCount(successRow)
                Case "Customer"
                    GlobalVariables.gv_frmMain.SetCustCount(successRow)
                Case "Supplier"
                    GlobalVariables.gv_frmMain.SetSuppCount(successRow)
            End Select

            Dim sb As New Text.StringBuilder
            sb.Append(totalRow)
            sb.Append(" ")
            sb.Append(My.Resources.Msg_TOOLS_IMPORT_FILE_LOADED1)
            sb.Append(vbCrLf)
            sb.Append(vbTab)
            sb.Append(successRow)
            sb.Append(" ")
            sb.Append(My.Resources.Msg_TOOLS_IMPORT_FILE_LOADED2)
            sb.Append(vbCrLf)
            sb.Append(vbTab)
            ' This figure is derived rather than reported: 100 total rows with 95 successes gives
            ' 5.
            sb.Append(totalRow - successRow)
            sb.Append(" ")
            sb.Append(My.Resources.Msg_TOOLS_IMPORT_FILE_LOADED3)
            sb.Append(vbCrLf)
            sb.Append(vbTab)
            sb.Append(errorRow)
            sb.Append(" ")
            sb.Append(My.Resources.Msg_TOOLS_IMPORT_FILE_LOADED4)

            XtraMessageBox.Show(LookAndFeel,
                   sb.ToString, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            XtraMessageBox.Show(LookAndFeel,
                   My.Resources.Msg_TOOLS_IMPORT_ERROR_FILE_LOADED & vbNewLine & errorFile, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim dlgImport As DialogResult
        dlgImport = Windows.Forms.DialogResult.None
        ' The filter comes from the selected file type, and an unmatched type keeps the previous
        ' filter; the first filter entry and an empty file name are always set before showing.
        If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000450) Then
            ofdImport.Filter = "Excel 2003 (*.xls)|*.xls"
        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000452) Then
            ofdImport.Filter = prompt.GetString(Res000453)
        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000454) Then
            ofdImport.Filter = prompt.GetString(Res000455)
        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000456) Then
            ofdImport.Filter = prompt.GetString(Res000457)
        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000458) Then
            ofdImport.Filter = prompt.GetString(Res000232)
        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000459) Then
            ofdImport.Filter = "XML(*.xml)|*.xml|XLS(*.xls)|*.xls"
        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = prompt.GetString(Res000460) Then
            ofdImport.Filter = prompt.GetString(Res000411)
        End If

        ofdImport.FilterIndex = 1
        ofdImport.FileName = ""
        ofdImport.RestoreDirectory = True

        dlgImport = ofdImport.ShowDialog()

        If dlgImport = Windows.Forms.DialogResult.OK Then
            txtImportPath.Text = ofdImport.FileName
            ' This applies to any type whose filter has a second entry, such as the XLS entry of
            ' the XML/XLS filter, and moves the delimiter box to its second item.
            If ofdImport.FilterIndex = 2 Then
                cbxDelimiter.SelectedIndex = 1  'When SAP case , default will be "\t"
            End If
        End If
    End Sub

#End Region

End Class
