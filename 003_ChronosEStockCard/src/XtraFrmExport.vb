' Runs a four-step export wizard. The user picks an output format, a database table, the columns
' to include and the output settings; the chosen rows are then written to a delimited text file or
' passed to an Excel exporter. The current step is known only from which of the four panels is
' visible, and cmdNext_Click and cmdBack_Click test those panels in order and swap them. GetTable
' fills the table list and alTableCode together, so the selected list index picks the table code
' that GetColumnName and GetDataFromTable use. Format names are matched as literal strings
' wherever a format matters, so the items added in DisplayInfoForFileType must keep their exact
' text.
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports clsMigrationTools
Imports eStockCardCustomReport

Partial Public Class XtraFrmExport

    ' ++ Add Select option    11-04-11

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region " Custom Code "
    Private Const CSV_STRING1 As String = "Comma Separated Value (Dos)"
    Private Const CSV_STRING2 As String = "Comma Separated Value (Windows)"
    Private Const ESU_STRING As String = "eStockCard File"
    Private Const EXCEL_STRING As String = "Excel File"
    Private Const TXT_STRING As String = "Text File (*.txt)"
    Private Const TSV_STRING1 As String = "Tab Separated Value (Dos)"
    Private Const TSV_STRING2 As String = "Tab Separated Value (Windows)"
    ''' <summary>
    ''' Holds the tbl_code of each table in the same order as the items in lstboxTable, so an index
    ''' into the list is also an index into this list. GetTable clears and refills both together,
    ''' and any other change to one must be made to the other.
    ''' </summary>
    Dim alTableCode As New ArrayList()

    ''' <summary>
    ''' Resets the wizard to its first step, restores the default choices, then loads the format
    ''' list and the table list. If the table query fails or finds no tables, the method returns
    ''' early: the delimiter combo is not filled and the form is not localized.
    ''' </summary>
    Private Sub XtraFrmExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        ' Every later panel is moved to this panel's location when it is shown, so this point
        ' fixes where all wizard steps appear.
        pnlFileType.Location = New Point(27, 108)
        pnlFileType.Visible = True
        pnlFileType.BringToFront()

        pnlTable.Visible = False
        pnlColumn.Visible = False
        pnlSetting.Visible = False
        cmdBack.Visible = False
        cmdFinish.Visible = False
        chkAll.Visible = False
        cmdNext.Visible = True

        ' Both row filters start checked, so GetDataFromTable adds no is_void condition unless the
        ' user clears one.
        chkActive.Checked = True
        chkVoid.Checked = True

        txtExportPath.Text = ""
        sfdExport.FileName = ""

        chkAll.Checked = False
        chkHeader.Checked = True
        chkHeader.Enabled = True

        ' Display information about file format
        DisplayInfoForFileType()

        ' Query table
        Dim blnRtn As Boolean = GetTable(gDBSetting)
        If blnRtn = True Then
            If lstboxTable.Items.Count = 0 Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_TABLE_NOT_FOUND, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Control delimiter combobox
        cbxDelimiter.Items.Clear()
        ' cmdFinish_Click uses only the first character of the chosen item as the Text File
        ' delimiter, and index 0 makes a comma the default.
        cbxDelimiter.Items.Add(",")
        cbxDelimiter.Items.Add(";")
        cbxDelimiter.Items.Add(":")
        cbxDelimiter.Items.Add("^")
        cbxDelimiter.Items.Add("_")
        cbxDelimiter.Items.Add("#")
        cbxDelimiter.SelectedIndex = 0

        cbxString.Items.Clear()
        cbxString.Items.Add("""")
        cbxString.Items.Add("'")
        cbxString.Items.Add("NONE")

        ' Localize UI according to selected language
        Dim cls As New clsChronosLocalization(Me, False)
        cls.Localize()
        lstboxFileType.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_EXIT, My.Resources.Msg_Title_INFO, _
            MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Advances one step. The current step is taken from whichever panel is visible, tested in
    ''' wizard order.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If pnlFileType.Visible = True Then      ' File Type selection
            ' The eStockCard format always writes a header row. The box is forced on and locked
            ' until another format is picked, which unlocks it in
            ' lstboxFileType_SelectedIndexChanged.
            If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "eStockCard File" Then
                chkHeader.Checked = True
                chkHeader.Enabled = False
            End If

            pnlTable.Visible = True
            pnlTable.BringToFront()
            pnlTable.Location = pnlFileType.Location
            pnlFileType.Visible = False
            cmdBack.Visible = True
            lstboxTable.Focus()

        ElseIf pnlTable.Visible = True Then     ' Database Table selection
            ' The selected index maps to a table code through alTableCode. GetColumnName rebuilds
            ' chklstColumn from scratch, so columns chosen earlier for another table are dropped.
            ' On failure it has already shown the error, and the wizard stays on this step.
            If GetColumnName(gDBSetting, alTableCode(lstboxTable.SelectedIndex).ToString()) = True Then
                If chklstColumn.Items.Count = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_COLUMN_NOT_FOUND, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                pnlColumn.Visible = True
                pnlColumn.BringToFront()
                pnlColumn.Location = pnlFileType.Location
                pnlTable.Visible = False
                cmdBack.Visible = True
                chkAll.Visible = True

                ' Reloaded column items arrive unchecked, so this applies the current Select All
                ' state to them; with chkAll off they all stay unchecked.
                If chklstColumn.Items.Count > 0 Then
                    chkAll_CheckedChanged(Me, Nothing)
                End If

                chklstColumn.Focus()
            End If

        ElseIf pnlColumn.Visible = True Then        ' Column Selection
            Dim blnExist As Boolean = False
            ' Check column selection
            For i As Integer = 0 To chklstColumn.Items.Count - 1
                If chklstColumn.Items(i).CheckState = CheckState.Checked Then
                    blnExist = True
                    Exit For
                End If
            Next

            If blnExist = False Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_ERROR_NO_COLUMN, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Display setting panel
            pnlSetting.Visible = True
            pnlSetting.BringToFront()
            pnlSetting.Location = pnlFileType.Location
            pnlColumn.Visible = False
            cmdFinish.Visible = True
            cmdNext.Visible = False
            chkAll.Visible = False

            ' For these tables both row filters are forced on and locked, so GetDataFromTable adds
            ' no is_void condition for them; other tables let the user choose. The name is
            ' lowercased and trimmed before matching.
            Select Case GetTableName(CStr(alTableCode(lstboxTable.SelectedIndex)).ToLower.Trim)
                Case "invbal", "cusbal", "supbal", "lstforschd", "lstbakchd", "lstforinv"
                    chkActive.Checked = True
                    chkActive.Enabled = False

                    chkVoid.Checked = True
                    chkVoid.Enabled = False
                Case Else
                    chkActive.Enabled = True
                    chkVoid.Enabled = True
            End Select

            ' The delimiter choice applies only to Text File, because every other format gets a
            ' fixed delimiter in cmdFinish_Click. Focus goes to the header box unless it is locked
            ' for eStockCard, in which case it goes to the next editable control.
            If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Text File (*.txt)" Then
                cbxDelimiter.Visible = True
                lblDelimiter.Visible = True

                If chkHeader.CanFocus Then
                    chkHeader.Focus()
                ElseIf cbxDelimiter.CanFocus Then
                    cbxDelimiter.Focus()
                End If
            Else
                cbxDelimiter.Visible = False
                lblDelimiter.Visible = False

                If chkHeader.CanFocus Then
                    chkHeader.Focus()
                Else
                    txtExportPath.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps back one panel. Leaving the setting step undoes what entering it changed: Finish is
    ''' hidden, and Next and Select All are shown again.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        If pnlTable.Visible = True Then     ' Back to File Type selection
            pnlFileType.Visible = True
            pnlFileType.BringToFront()
            pnlTable.Visible = False
            cmdBack.Visible = False
            lstboxFileType.Focus()

        ElseIf pnlColumn.Visible = True Then    ' Back to Table selection
            pnlTable.Visible = True
            pnlTable.BringToFront()
            pnlColumn.Visible = False
            chkAll.Visible = False
            lstboxTable.Focus()

        ElseIf pnlSetting.Visible = True Then   ' Back to Column selection
            pnlColumn.Visible = True
            pnlColumn.BringToFront()
            pnlColumn.Location = pnlFileType.Location
            pnlSetting.Visible = False
            cmdFinish.Visible = False
            cmdNext.Visible = True
            chkAll.Visible = True
            chklstColumn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the inputs, fixes the file extension, reads the chosen rows and writes them out.
    ''' The form closes only after a successful write, so after any failure the user can adjust the
    ''' settings and try again.
    ''' </summary>
    Private Sub cmdFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        If txtExportPath.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_FIND_FILE_PATH, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtExportPath.Focus()
            Exit Sub
        End If

        ' P12-037 13-12-12
        If Not chkActive.Checked AndAlso Not chkVoid.Checked Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_CHECKED_OPTION, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            chkActive.Focus()
            Exit Sub
        End If

        ' The normalized path is written back to the text box so the user sees the real file name.
        ' For example, C:\out\data.csv exported as Excel File becomes C:\out\data.xls.
        txtExportPath.Text = CheckExportFilePath(txtExportPath.Text.Trim(), lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString)


        Dim alRecord As New ArrayList()
        Dim dsTable As New DataSet()
        Dim strMessage As String = ""
        Dim blnActionWasPerformed As Boolean

        ' Get data from database table
        If GetDataFromTable(gDBSetting, dsTable) = False Then
            Exit Sub
        End If

        ' Check export type:: Excel
        If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Excel File" Then
            Try
                Dim ext As New Export()
                ' Export comes from an imported library and reports failure through its return
                ' value and strMessage. Anything it throws is caught below and shown without
                ' closing the form.
                blnActionWasPerformed = ext.ExportToExcel(txtExportPath.Text.Trim(), dsTable.Tables(0), strMessage)
                If blnActionWasPerformed = True Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_FILE_COMPLETED1 & vbTab & dsTable.Tables(0).Rows.Count & " " & My.Resources.Msg_TOOLS_EXPORT_FILE_COMPLETED2, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Else
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_ERROR_FILE_EXPORT & vbCrLf & strMessage, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            ' TEXT file, eStockCard file, CSV file and TSV file
            Dim strDelimiter As String = ""

            If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Text File (*.txt)" Then
                strDelimiter = Strings.Left(cbxDelimiter.Items(cbxDelimiter.SelectedIndex).ToString, 1)
            ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Tab Separated Value (Dos)" Then
                strDelimiter = vbTab
            ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Tab Separated Value (Windows)" Then
                strDelimiter = vbTab
            ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Comma Separated Value (Dos)" Then
                strDelimiter = ","
            ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Comma Separated Value (Windows)" Then
                strDelimiter = ","
            ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "eStockCard File" Then
                strDelimiter = "$"
            End If

            ' Get Header column
            If chkHeader.Checked Then
                Dim sbHeader As StringBuilder = New StringBuilder
                Dim firstColumn As Boolean = True
                For i As Integer = 0 To dsTable.Tables(0).Columns.Count - 1
                    If firstColumn = False Then
                        sbHeader.Append(strDelimiter)
                    End If
                    sbHeader.Append(dsTable.Tables(0).Columns(i).ColumnName)
                    firstColumn = False
                Next
                alRecord.Add(sbHeader.ToString)
            End If

            ' Get data record
            For i As Integer = 0 To dsTable.Tables(0).Rows.Count - 1
                Dim sbRecord As StringBuilder = New StringBuilder
                Dim firstColumn As Boolean = True
                For j As Integer = 0 To dsTable.Tables(0).Columns.Count - 1
                    If firstColumn = False Then
                        sbRecord.Append(strDelimiter)
                    End If

                    ' A value is wrapped in double quotes when its trimmed text contains the
                    ' delimiter or a CR-LF pair. The value itself is appended untrimmed, and any
                    ' quotes inside it are left as they are. With a comma delimiter, 12,5 becomes
                    ' "12,5" while 125 stays bare; DBNull values become empty text.
                    If dsTable.Tables(0).Rows(i).Item(j).ToString.Trim.Contains(strDelimiter) OrElse dsTable.Tables(0).Rows(i).Item(j).ToString.Trim.Contains(vbCrLf) Then
                        sbRecord.Append("""")
                        sbRecord.Append(dsTable.Tables(0).Rows(i).Item(j).ToString)
                        sbRecord.Append("""")
                    Else
                        sbRecord.Append(dsTable.Tables(0).Rows(i).Item(j).ToString)
                    End If
                    firstColumn = False
                Next
                alRecord.Add(sbRecord.ToString)
            Next

            ' ExportToTxt overwrites the file at this path and reports failure through strMessage
            ' instead of throwing.
            blnActionWasPerformed = ExportToTxt(alRecord, txtExportPath.Text.Trim(), strMessage)
            If blnActionWasPerformed = True Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_FILE_COMPLETED1 & vbTab & dsTable.Tables(0).Rows.Count & " " & My.Resources.Msg_TOOLS_EXPORT_FILE_COMPLETED2, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.Close()
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_EXPORT_ERROR_FILE_EXPORT & vbCrLf & strMessage, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the extension of the last path segment with the one for the chosen format: .txt for
    ''' Text File, .csv for both CSV and both TSV types, .esu for eStockCard and .xls for Excel. An
    ''' unmatched format name drops the file name and returns only the folder part. Forward slashes
    ''' come back as backslashes.
    ''' </summary>
    Private Function CheckExportFilePath(ByVal filePath As String, ByVal fileType As String) As String
        If filePath.Trim = String.Empty Then
            Return String.Empty
        End If

        ' A trailing separator leaves an empty last segment, so C:\out\ exported as Text File
        ' gives C:\out\.txt.
        Dim filePathArray() As String = filePath.Split("\/".ToCharArray)
        Dim filePriviousName = String.Empty
        Dim newFilePath = String.Empty

        If filePathArray.Length > 0 Then
            filePriviousName = filePathArray(filePathArray.Length - 1).ToString.Trim

            ' Everything from the first dot of the file name is cut. InStr is 1-based: for
            ' data.v1.csv it returns 5, so Remove(4, 11 - 5 + 1) deletes 7 characters starting at
            ' index 4, leaving data.
            If InStr(filePriviousName, ".") <> 0 Then
                filePriviousName = filePriviousName.Remove(InStr(filePriviousName, ".") - 1, filePriviousName.Length - InStr(filePriviousName, ".") + 1)
            End If
        End If

        For i As Integer = 0 To filePathArray.Length - 1
            If i = filePathArray.Length - 1 Then
                Select Case fileType
                    Case "Text File (*.txt)"
                        newFilePath = newFilePath & filePriviousName & ".txt"

                    Case "Comma Separated Value (Dos)", "Comma Separated Value (Windows)", "Tab Separated Value (Dos)", "Tab Separated Value (Windows)"
                        newFilePath = newFilePath & filePriviousName & ".csv"

                    Case "eStockCard File"
                        newFilePath = newFilePath & filePriviousName & ".esu"

                    Case "Excel File"
                        newFilePath = newFilePath & filePriviousName & ".xls"
                End Select
            Else
                ' The path is split on "\" and "/", and each folder segment is rejoined with a
                ' trailing "\". A name with neither comes back with just the new extension.
                newFilePath = newFilePath & filePathArray(i) & "\"
            End If
        Next

        Return newFilePath
    End Function

    ''' <summary>
    ''' Shows a save dialog whose filter matches the chosen format and which asks before replacing
    ''' an existing file. The chosen name is normalized again by CheckExportFilePath when Finish is
    ''' pressed.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim dr As DialogResult
        sfdExport.CheckFileExists = False
        sfdExport.OverwritePrompt = True

        If lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Text File (*.txt)" Then
            sfdExport.Filter = "Text File (*.txt)|*.txt"

        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "eStockCard File" Then
            sfdExport.Filter = "eStockCard File (*.esu)|*.esu"

        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Excel File" Then
            sfdExport.Filter = "Excel File (*.xls)|*.xls"

        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Comma Separated Value (Dos)" Then
            sfdExport.Filter = "Comma Separated Value (*.csv)|*.csv"

        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Tab Separated Value (Dos)" Then
            sfdExport.Filter = "Text File (*.txt)|*.txt"

        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Comma Separated Value (Windows)" Then
            sfdExport.Filter = "Comma Separated Value (*.csv)|*.csv"

        ElseIf lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString = "Tab Separated Value (Windows)" Then
            sfdExport.Filter = "Text File (*.txt)|*.txt"

        End If

        sfdExport.FileName = ""
        sfdExport.RestoreDirectory = True
        dr = sfdExport.ShowDialog()

        If dr = Windows.Forms.DialogResult.OK Then
            If sfdExport.FilterIndex = 2 Then
                cbxDelimiter.SelectedIndex = 1
            End If
            txtExportPath.Text = sfdExport.FileName
        End If

    End Sub

    ''' <summary>
    ''' Sets every column item to match the Select All box. cmdNext_Click also calls this after the
    ''' columns are reloaded.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        If chkAll.Checked = True Then
            For i As Integer = 0 To chklstColumn.Items.Count - 1
                chklstColumn.Items.Item(i).CheckState = CheckState.Checked
            Next
        Else
            For i As Integer = 0 To chklstColumn.Items.Count - 1
                chklstColumn.Items.Item(i).CheckState = CheckState.Unchecked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Changing the format clears the path, so a name picked for the old format is not carried
    ''' over. It also unlocks the header box that the eStockCard step may have locked.
    ''' </summary>
    Private Sub lstboxFileType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstboxFileType.SelectedIndexChanged
        txtExportPath.Text = ""

        chkHeader.Checked = True
        chkHeader.Enabled = True
    End Sub

    Private Sub XtraFrmExport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        lstboxFileType.Focus()
    End Sub

    ''' <summary>
    ''' Loads the tables offered for export. These are active tblGLTable rows that have at least one
    ''' column with a record number and an expose value from 1 to 4, excluding codes starting with
    ''' acc and descriptions containing archive, ordered by category and then sort order. On an
    ''' exception the error is shown and False is returned.
    ''' </summary>
    Private Function GetTable(ByRef db As DBsetting) As Boolean
        Try
            Dim adapter As SqlDataAdapter
            adapter = New SqlDataAdapter
            adapter = New SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet()

            adapter.SelectCommand = New SqlCommand()
            adapter.SelectCommand.Connection = db.DBConnection
            adapter.SelectCommand.CommandText = "SELECT desc_en AS [Database Table], tbl_code FROM tblGLTable " & _
                            " WHERE tbl_code IN (" & _
                                                     "Select col_tablecode from tblGLColumn where col_recnum is not null " & _
                                                     "AND col_expose in (1,2,3,4)" & _
                                                  " ) " & _
                        " and is_active = '1' and tbl_code not like 'acc%' and desc_en not like '%archive%'" & _
                        " ORDER BY cat_code, sort_order"

            adapter.Fill(ds, "GLTable")
            adapter.Dispose()

            lstboxTable.Items.Clear()
            alTableCode.Clear()
            ' Result column 0, the description, fills the list, and column 1, the code, goes into
            ' alTableCode at the same index.
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                lstboxTable.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString)
                alTableCode.Add(ds.Tables(0).Rows(i).Item(1).ToString)
            Next

        Catch ex As Exception
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' These strings are compared literally in cmdNext_Click, cmdFinish_Click, CheckExportFilePath
    ''' and cmdBrowse_Click, so renaming an item here means changing each of those comparisons.
    ''' </summary>
    Private Sub DisplayInfoForFileType()
        lstboxFileType.Items.Clear()

        lstboxFileType.Items.Add("Text File (*.txt)")
        lstboxFileType.Items.Add("eStockCard File")
        lstboxFileType.Items.Add("Excel File")
        lstboxFileType.Items.Add("Comma Separated Value (Dos)")
        lstboxFileType.Items.Add("Comma Separated Value (Windows)")
        lstboxFileType.Items.Add("Tab Separated Value (Dos)")
        lstboxFileType.Items.Add("Tab Separated Value (Windows)")
    End Sub

    ''' <summary>
    ''' Refills chklstColumn with the descriptions of the table's active, numbered, exposed columns,
    ''' each one unchecked. The table code is passed through GetTableName and sent as a query
    ''' parameter. Each item keeps only the description; the second result column is not stored, and
    ''' GetDataFromTable later works from the item text.
    ''' </summary>
    Private Function GetColumnName(ByRef db As DBsetting, ByVal tableName As String) As Boolean
        Try
            ' Clearing first means a failed query leaves the list empty rather than showing the
            ' previous table's columns.
            chklstColumn.Items.Clear()

            Dim adapter As SqlDataAdapter
            adapter = New SqlDataAdapter
            adapter = New SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet()
            Dim sb As StringBuilder
            sb = New StringBuilder()

            ' The barcode table gets a narrower query that leaves out expose value 4 and record
            ' number 1. It has no ORDER BY, so its column order is whatever the server returns.
            If GetTableName(tableName).ToLower.Trim = "barcode" Then
                sb.Append("SELECT desc_en [Column Name], col_dbname FROM tblGLColumn WHERE col_tablecode = ")
                sb.Append("@tableCode")
                sb.Append(" and col_recnum IS NOT NULL AND col_expose IN (1,2,3) and is_active = '1'  and col_recnum != '1'")

            Else
                sb.Append("SELECT desc_en [Column Name], col_dbname FROM tblGLColumn WHERE col_tablecode = ")
                sb.Append("@tableCode")
                sb.Append(" and col_recnum IS NOT NULL AND col_expose IN (1,2,3,4) and is_active = '1' ORDER BY col_recnum")

            End If

            adapter.SelectCommand = New SqlCommand()
            adapter.SelectCommand.Connection = db.DBConnection
            adapter.SelectCommand.CommandText = sb.ToString
            adapter.SelectCommand.Parameters.AddWithValue("@tableCode", GetTableName(tableName))
            adapter.Fill(ds, "GLColumn")
            adapter.Dispose()

            ' P09-018 13-06-11
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Dim chkitem As New DevExpress.XtraEditors.Controls.CheckedListBoxItem
                chkitem.CheckState = CheckState.Unchecked
                chkitem.Value = ds.Tables(0).Rows(i).Item(0).ToString()
                chklstColumn.Items.Add(chkitem)
            Next

        Catch ex As Exception
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds and runs the export query from these parts: the checked columns in list order, a
    ''' source chosen from the table code, a module filter, an optional is_void filter and ORDER BY
    ''' sort_order. Rows go into a table named tblData. cmdFinish_Click passes a new DataSet, so
    ''' that table is Tables(0) there.
    ''' </summary>
    Private Function GetDataFromTable(ByVal db As DBsetting, ByRef dsTable As DataSet) As Boolean
        Try
            Dim adapter As SqlDataAdapter
            adapter = New SqlDataAdapter
            adapter = New SqlDataAdapter
            Dim sb As StringBuilder
            sb = New StringBuilder()

            Dim firstColumn As Boolean = True
            sb.Append("SELECT ")
            ' Each checked item's text, passed through GetTableName, becomes one SELECT
            ' expression. A comma goes before every expression except the first.
            For i As Integer = 0 To chklstColumn.Items.Count - 1
                If chklstColumn.Items(i).CheckState = CheckState.Checked Then
                    If firstColumn = False Then
                        sb.Append(", ")
                    End If
                    sb.Append(GetTableName(chklstColumn.Items(i).ToString()))
                    firstColumn = False
                End If
            Next
            sb.Append(" FROM ")

            ' Three table codes read from a view or table other than their own name. Every other
            ' code is passed through GetTableName and used as the source name.
            If GetTableName(CStr(alTableCode(lstboxTable.SelectedIndex)).ToLower.Trim) = "stkitmtemp" Then
                sb.Append(" VIEW_STK_ITM_TEMP ")
            ElseIf GetTableName(CStr(alTableCode(lstboxTable.SelectedIndex)).ToLower.Trim) = "schdetails" Then
                sb.Append(" SCHEDULE.SCH_ITEM ")
            ElseIf GetTableName(CStr(alTableCode(lstboxTable.SelectedIndex)).ToLower.Trim) = "lstforschd" Then
                sb.Append(" VIEW_LST_FOR_SCHD")
            Else
                sb.Append(GetTableName(CStr(alTableCode(lstboxTable.SelectedIndex))))
            End If

            adapter.SelectCommand = New SqlCommand()
            adapter.SelectCommand.Connection = db.DBConnection

            ' P12-037 13-12-12
            Dim blnWhere As Boolean = False
            ' Every code except cat gets WHERE module = @filterValue, bound to gFilterValue below.
            ' The cat case is empty, so that table is neither filtered by module nor given the
            ' parameter. Unlike the checks above, this match uses the code as stored, without
            ' lowercasing or trimming.
            Select Case CStr(alTableCode(lstboxTable.SelectedIndex))
                Case "cat"
                Case "cusrecvttype"
                    sb.Append(" WHERE module = ")
                    sb.Append("@filterValue")
                    blnWhere = True
                Case "supinvttype"
                    sb.Append(" WHERE module = ")
                    sb.Append("@filterValue")
                    blnWhere = True
                Case "cusinvttype"
                    sb.Append(" WHERE module = ")
                    sb.Append("@filterValue")
                    blnWhere = True
                Case Else
                    sb.Append(" WHERE module = ")
                    sb.Append("@filterValue")
                    blnWhere = True
            End Select

            If blnWhere Then
                adapter.SelectCommand.Parameters.AddWithValue("@filterValue", gFilterValue)
            End If

            ' With both filters on there is no is_void condition; with only Active, only is_void =
            ' 0 rows are kept; otherwise only is_void = 1 rows. Whether AND or WHERE comes first
            ' depends on whether the module filter was added; cat with only Active gives WHERE
            ' is_void = 0.
            If chkActive.Checked AndAlso chkVoid.Checked Then
                ' Nothing added more statement
            ElseIf chkActive.Checked Then
                If blnWhere Then
                    sb.Append(" AND ")
                Else
                    sb.Append(" WHERE ")
                End If
                sb.Append(" is_void = 0 ")
            Else
                If blnWhere Then
                    sb.Append(" AND ")
                Else
                    sb.Append(" WHERE ")
                End If
                sb.Append(" is_void = 1 ")
            End If

            ' Results are always sorted by sort_order, so that column must exist in every exported
            ' table or view.
            sb.Append(" ORDER BY sort_order ")
            adapter.SelectCommand.CommandText = sb.ToString
            adapter.Fill(dsTable, "tblData")
            adapter.Dispose()

        Catch ex As Exception
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes each record as one line through a StreamWriter, which creates or overwrites the file
    ''' in UTF-8. It returns True only after every line is written and the writer is closed. Any
    ''' exception is caught, its message is placed in errMessage and False is returned.
    ''' </summary>
    Private Function ExportToTxt(ByVal recordList As ArrayList, ByVal path As String, Optional ByRef errMessage As String = "") As Boolean
        Dim blnActionWasPerformed As Boolean = False
        Try
            Dim objWriter As New System.IO.StreamWriter(path)
            For i As Integer = 0 To recordList.Count - 1
                objWriter.WriteLine(recordList(i).ToString())
            Next
            objWriter.Close()
            blnActionWasPerformed = True
        Catch ex As Exception
            errMessage = ex.Message
        End Try

        Return blnActionWasPerformed
    End Function
#End Region

End Class
