' Runs the PDA settings screen. It loads field settings into five grids and ticks their in_pda
' column by field_group, writes the server address settings to a config file, imports and exports
' license rows, and saves each grid through clsSettings. Save and Sync share one fixed order of
' steps: write the config file, save the five groups, call QueryMarkedSettings, then build the SDF
' database, its setting tables and data. Sync also sends the web config and the SDF file to the
' PDA while advancing a progress bar. The DataSet fields are filled by QueryMarkedSettings before
' the SDF-building steps run.
Imports DevExpress.XtraEditors
Imports System.IO
Imports Microsoft.Win32
Imports System.Data.SqlServerCe
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports LibCPMControl
Imports System.Web
Imports System.Text
Imports Microsoft.SqlServer

Partial Public Class XtraFrmPDACenter
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"
    ''' <summary>
    ''' One DataSet per settings group. StkInfo goes into dsStkQty. They are held at form level so
    ''' they remain after QueryMarkedSettings returns, and each Save or Sync fills them again.
    ''' </summary>
    Dim dsIN, dsOut, dsStkQty, dsStkTrans As DataSet
    Dim dsCycleCount As DataSet
#End Region

#Region "Controls"
#End Region

#Region "Procedures"
    ''' <summary>
    ''' Only the IN and OUT grids are rebound from the database here. Their columns pass through
    ''' ConvertTableColumnToNVARCHAR first. The StkInfo, StkTrans and CycleC grids keep their
    ''' current data source, but all five grids then get in_pda ticks set by field_group.
    ''' </summary>
    Private Sub SetCheckOnGridForms()
        Dim i As Database
        Dim j As Integer
        i = New Database

        gcINSetting.DataSource = ConvertTableColumnToNVARCHAR(i.GetINSettings(sConnStr))
        gcOUTSetting.DataSource = ConvertTableColumnToNVARCHAR(i.GetOUTSettings(sConnStr))
        i = Nothing

        If gvINSetting.RowCount > 0 Then
            For j = 0 To gvINSetting.RowCount - 1
                ' IN rule: Default and Mandatory rows are unticked, and every other group is
                ' ticked. For example, Mandatory gives False, while Standard or a blank group
                ' gives True.
                If gvINSetting.GetRowCellValue(j, "field_group").ToString = "Default" Or gvINSetting.GetRowCellValue(j, "field_group").ToString = "Mandatory" Then
                    gvINSetting.SetRowCellValue(j, "in_pda", False)
                ElseIf gvINSetting.GetRowCellValue(j, "field_group").ToString = "Standard" Then
                    gvINSetting.SetRowCellValue(j, "in_pda", True)
                Else
                    gvINSetting.SetRowCellValue(j, "in_pda", True)
                End If
            Next
        End If

        If gvOUTSetting.RowCount > 0 Then
            For j = 0 To gvOUTSetting.RowCount - 1
                ' OUT only touches Default rows. Rows in other groups keep the in_pda value they
                ' were loaded with.
                If gvOUTSetting.GetRowCellValue(j, "field_group").ToString = "Default" Then
                    gvOUTSetting.SetRowCellValue(j, "in_pda", True)
                End If
            Next
        End If

        If gvStkInfoSetting.RowCount > 0 Then
            For j = 0 To gvStkInfoSetting.RowCount - 1
                ' StkInfo, StkTrans and CycleC follow one rule: Default is ticked and every other
                ' group is unticked. Any stored tick on a non-Default row is overwritten.
                If gvStkInfoSetting.GetRowCellValue(j, "field_group").ToString = "Default" Then
                    gvStkInfoSetting.SetRowCellValue(j, "in_pda", True)
                    ' ShowEditor raises ShowingEditor, which the handler below cancels on a
                    ' focused Default row.
                    gvStkInfoSetting.ShowEditor()
                Else
                    gvStkInfoSetting.SetRowCellValue(j, "in_pda", False)
                End If
            Next
        End If

        If gvStkTransSetting.RowCount > 0 Then
            For j = 0 To gvStkTransSetting.RowCount - 1
                If gvStkTransSetting.GetRowCellValue(j, "field_group").ToString = "Default" Then
                    gvStkTransSetting.SetRowCellValue(j, "in_pda", True)
                Else
                    gvStkTransSetting.SetRowCellValue(j, "in_pda", False)
                End If
            Next
        End If

        If gvCycleCSetting.RowCount > 0 Then
            For j = 0 To gvCycleCSetting.RowCount - 1
                If gvCycleCSetting.GetRowCellValue(j, "field_group").ToString = "Default" Then
                    gvCycleCSetting.SetRowCellValue(j, "in_pda", True)
                Else
                    gvCycleCSetting.SetRowCellValue(j, "in_pda", False)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Editing is cancelled on a row whose field_group is "Default" (its tick is always set); the
    ''' other rows stay editable.
    ''' </summary>
    Private Sub gvStkInfoSettings_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvStkInfoSetting.ShowingEditor
        Dim i As Integer
        If gvStkInfoSetting.RowCount > 0 Then
            For i = 0 To gvStkInfoSetting.RowCount - 1
                ' Scanning every row amounts to checking only the focused row. A negative
                ' FocusedRowHandle, such as a group row, matches no index, so editing is allowed
                ' there.
                If i = gvStkInfoSetting.FocusedRowHandle AndAlso gvStkInfoSetting.GetRowCellValue(i, "field_group").ToString = "Default" Then
                    e.Cancel = True
                End If
            Next
        End If
    End Sub

    Public Function IsValidIP(ByVal address As String) As Boolean
        Dim i As System.Net.IPAddress = Nothing

        If System.Net.IPAddress.TryParse(address, i) Then
            Select Case i.AddressFamily
                Case System.Net.Sockets.AddressFamily.InterNetwork
                    Return True
            End Select
            Return False
        End If
        Return False
    End Function

    ''' <summary>
    ''' Copies the IP, URL and encrypt flag from the controls into a Config and validates the IP
    ''' before writing. No path assigns the return value, so the result is False. Both callers
    ''' discard it and carry on saving settings even after the invalid-IP warning.
    ''' </summary>
    Public Function SaveToConfigFile() As Boolean
        Dim i As Config
        i = New Config

        i.ServerIP = cmbIP.Text
        i.WebServiceURL = txtURL.Text
        i.EncryptVal = chkEncrypt.Checked

        If IsValidIP(i.ServerIP) = False Then
            XtraMessageBox.Show(LookAndFeel, "Please enter a valid IP Address.", "Invalid IP Address", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Selecting and focusing the combo lets the user retype the address at once.
            cmbIP.SelectAll()
            cmbIP.Focus()
            Exit Function
        Else
            If WriteToConfigFile(i) = False Then
                XtraMessageBox.Show(LookAndFeel, "Save configuration failed. Please restart application.", "Save to Config File", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' StreamWriter creates or overwrites the file, then writes three key=value lines. EncryptVal
    ''' is written through string concatenation, so it appears as True or False. On any exception
    ''' the message is shown and False is returned.
    ''' </summary>
    Public Function WriteToConfigFile(ByVal settings As Config) As Boolean
        Dim i As System.IO.StreamWriter

        Try
            i = New System.IO.StreamWriter(strConfigFolder & "\WebService.Config." & pw)
            i.WriteLine("ServerIP=" & settings.ServerIP)
            i.WriteLine("WebServiceURL=" & settings.WebServiceURL)
            i.WriteLine("EncryptVal=" & settings.EncryptVal)

            i.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' With no license rows, returns False before any dialog appears. Otherwise every column value
    ''' of every row is written in order to the chosen path, and status carries the outcome back
    ''' through ByRef.
    ''' </summary>
    Public Function ExportLicenseToFile(ByRef status As String) As Boolean
        Dim i As Database
        i = New Database
        Dim ds As DataSet
        ds = i.GetLicenseTable(sConnStr)
        Dim bln_result As Boolean
        Dim str_path As String
        Dim fbd As FolderBrowserDialog
        Dim sw As System.IO.StreamWriter
        Dim dr As DataRow
        Dim dc As DataColumn

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            fbd = New FolderBrowserDialog
            fbd.ShowDialog()
            fbd.ShowNewFolderButton = True
            ' The path is read after the dialog closes. The dialog is disposed before the file is
            ' opened.
            str_path = fbd.SelectedPath
            fbd.Dispose()
            fbd = Nothing

            Try
                sw = New System.IO.StreamWriter(str_path & "")
                For Each dr In ds.Tables(0).Rows
                    For Each dc In ds.Tables(0).Columns
                        sw.Write(dr.Item(dc).ToString)
                        sw.Write("")
                    Next
                    sw.Write("")
                Next
                sw.Close()
                status = ""
                bln_result = True
            Catch ex As UnauthorizedAccessException
                status = "" & ex.Message
                bln_result = False
            Catch ex As Exception
                status = ex.Message
                bln_result = False
            End Try
        Else
            status = ""
            Return False
        End If
        Return bln_result
    End Function

    ''' <summary>
    ''' Reads the chosen file line by line, and each line is one record. A line must give 14 values,
    ''' and the file must have no extension. Devices already found by the value at index 7 are
    ''' skipped, and the rest are inserted. The first bad line or failed insert returns False, and
    ''' rows inserted before it stay in the database.
    ''' </summary>
    Public Function ImportLicenseFromFile(ByRef status As String) As Boolean
        Dim ofd As OpenFileDialog
        ofd = New OpenFileDialog
        ofd.ShowDialog()

        If ofd.FileName <> String.Empty Then
            ' CheckFileExists is the dialog's option flag, true by default, so this branch runs
            ' whenever a file name was chosen.
            If ofd.CheckFileExists Then
                Dim str_line As String
                Dim sb As System.Text.StringBuilder
                Dim sr As System.IO.StreamReader
                sr = System.IO.File.OpenText(ofd.FileName)
                str_line = sr.ReadLine
                sb = New System.Text.StringBuilder

                While Not str_line Is Nothing
                    Dim arr As ArrayList
                    Dim i As Database
                    Dim ds As DataSet
                    Dim k As Integer

                    arr = New ArrayList(str_line.Split(","c))
                    ' Drops the last split element, so a trailing comma is expected. "v1,...,v14,"
                    ' splits into 15 parts and leaves 14. Without the trailing comma, the last
                    ' value is lost and the count check fails.
                    arr.RemoveAt(arr.Count - 1)

                    If arr.Count = 14 And System.IO.Path.GetExtension(ofd.FileName) = "" Then
                        i = New Database
                        ' Index 7 is the value checked against the existing device records.
                        ds = i.GetDeviceManager(arr(7).ToString)
                        If ds Is Nothing OrElse ds.Tables.Count <= 0 OrElse ds.Tables(0).Rows.Count <= 0 Then
                            sb.Remove(0, sb.Length)
                            sb.Append("")
                            sb.AppendLine()
                            sb.Append("")
                            For k = 0 To arr.Count - 1
                                ' The last value closes the statement differently from the values
                                ' before it.
                                If k = arr.Count - 1 Then
                                    sb.Append("")
                                    ' Doubling single quotes keeps a value inside an SQL string
                                    ' literal. For example, O'Neil becomes O''Neil.
                                    sb.Append(arr(k).ToString.Replace("'", "''"))
                                    sb.Append("")
                                    sb.Append("")
                                    sb.AppendLine()
                                    sb.Append("")
                                Else
                                    sb.Append("")
                                    sb.Append(arr(k).ToString.Replace("'", "''"))
                                    sb.Append("")
                                    sb.Append("")
                                End If
                            Next

                            ' InsertCommand returning -1 counts as failure and stops the import.
                            If CInt(i.InsertCommand(sConnStr, sb.ToString, True)) = -1 Then
                                status = status & ""
                                Return False
                            End If
                        End If
                    Else
                        status = ""
                        Return False
                    End If

                    str_line = sr.ReadLine
                End While

                sr.Close()
                status = ""
                Return True
            End If

            status = ""
            Return False
        End If

        status = ""
        Return False
    End Function
#End Region

#Region "Config File"
    ''' <summary>
    ''' Maps a group key to its grid. An unknown key leaves the new empty GridView, whose RowCount
    ''' of 0 adds nothing, but UpdateSettings still runs. Each row is copied into str_set with the
    ''' current sCompanyID and queued by AddUpdateRow. UpdateSettings then applies them all, and any
    ''' message other than "Success" is shown.
    ''' </summary>
    Private Sub SaveSettings(ByVal str_control_name As String)
        Dim clsset As clsSettings
        Dim str_msg As String
        clsset = New clsSettings(sConnStr, str_control_name)
        Dim str_set As clsSettings.Settings

        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView
        gv = New DevExpress.XtraGrid.Views.Grid.GridView

        Select Case str_control_name
            Case "IN"
                gv = gvINSetting
            Case "OUT"
                gv = gvOUTSetting
            Case "StkInfo"
                gv = gvStkInfoSetting
            Case "StkTrans"
                gv = gvStkTransSetting
            Case "CycleC"
                gv = gvCycleCSetting
        End Select

        Dim i As Integer
        For i = 0 To gv.RowCount - 1
            str_set.label_name = gv.GetRowCellValue(i, "label_name").ToString
            ' Comparing the text means a DBNull or any value other than True counts as unticked.
            If gv.GetRowCellValue(i, "in_pda").ToString = "True" Then
                str_set.in_pda = True
            Else
                str_set.in_pda = False
            End If

            str_set.field_name = gv.GetRowCellValue(i, "field_name").ToString
            str_set.field_group = gv.GetRowCellValue(i, "field_group").ToString
            str_set.company_id = sCompanyID
            clsset.AddUpdateRow(str_set)

        Next
        str_msg = clsset.UpdateSettings
        If str_msg <> "Success" Then
            XtraMessageBox.Show(LookAndFeel, str_msg)
        End If

    End Sub

    ''' <summary>
    ''' Settings must be saved before QueryMarkedSettings reads the marked ones back, so the SDF
    ''' reflects the latest ticks. The wait cursor is set only after the config save, so the IP
    ''' warning appears under the normal cursor.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveToConfigFile()
        Cursor.Current = Cursors.WaitCursor

        SaveSettings("IN")
        SaveSettings("OUT")
        SaveSettings("StkInfo")
        SaveSettings("CycleC")
        SaveSettings("StkTrans")

        QueryMarkedSettings()
        CreateSDFFile()

        ' These steps still run when CreateSDFFile has shown its failure message, because that
        ' method does not report back.
        CreateSettingTable()
        GenerateInsert()
        InsertIntoTable()
        CreateOffDataTable()
        Cursor.Current = Cursors.Default

        XtraMessageBox.Show(LookAndFeel, "Settings Saved", "Save Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click
        SaveAndSyncToPDA()
    End Sub

    ''' <summary>
    ''' Same order as Save, plus sending the web config and the SDF file to the PDA. Progress moves
    ''' through 0, 10, 20, 40, 50, 70, 80, 90 and 100.
    ''' </summary>
    Private Sub SaveAndSyncToPDA()
        Dim i As Integer
        Me.ShowProgress()
        ' Adding 0 leaves progress at 0 before any step has run.
        i = i + 0
        f_progress.SetProgressValue(i)

        SaveToConfigFile()

        SaveSettings("IN")
        SaveSettings("OUT")
        SaveSettings("StkInfo")
        SaveSettings("CycleC")
        SaveSettings("StkTrans")

        QueryMarkedSettings()
        i = i + 10
        f_progress.SetProgressValue(i)
        CreateSDFFile()
        i = i + 10
        f_progress.SetProgressValue(i)
        CreateSettingTable()
        i = i + 20
        f_progress.SetProgressValue(i)
        GenerateInsert()
        i = i + 10
        f_progress.SetProgressValue(i)
        InsertIntoTable()
        i = i + 20
        f_progress.SetProgressValue(i)
        CreateOffDataTable()
        i = i + 10
        f_progress.SetProgressValue(i)
        SendWebConfigToPDA()
        i = i + 10
        f_progress.SetProgressValue(i)
        SendSDFFileToPDA()
        i = i + 10
        f_progress.SetProgressValue(i)
        Me.EndProgress()

        XtraMessageBox.Show(LookAndFeel, "Settings Saved and Synchronised to PDA. Please close this screen to avoid data loss.", "Save and Sync", MessageBoxButtons.OK)
    End Sub

#End Region

#Region "CREATE SDF FILE"

    ''' <summary>
    ''' Makes one GetMarkedSetting call per group and replaces the datasets from the previous run.
    ''' It uses the same five group keys as SaveSettings.
    ''' </summary>
    Public Sub QueryMarkedSettings()
        'This sub is to retrict only settings has been set will be able to open to PDA.
        Dim i As Database
        i = New Database

        dsIN = i.GetMarkedSetting(sConnStr, "IN")
        dsOut = i.GetMarkedSetting(sConnStr, "OUT")
        dsStkQty = i.GetMarkedSetting(sConnStr, "StkInfo")
        dsStkTrans = i.GetMarkedSetting(sConnStr, "StkTrans")
        dsCycleCount = i.GetMarkedSetting(sConnStr, "CycleC")

    End Sub

    ''' <summary>
    ''' A failed CreateSDFDatabase only shows an error. The caller is not told and goes on to the
    ''' next steps.
    ''' </summary>
    Public Sub CreateSDFFile()
        Dim i As clsSDFOperate
        i = New clsSDFOperate
        If i.CreateSDFDatabase = False Then
            XtraMessageBox.Show("Failed to create local database connection.", "Create SDF File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Creates one setting table per group, using the same five keys as SaveSettings and
    ''' QueryMarkedSettings.
    ''' </summary>
    Public Sub CreateSettingTable()
        Dim i As clsSDFOperate
        i = New clsSDFOperate
        i.CreateSettingTable("IN")
        i.CreateSettingTable("OUT")
        i.CreateSettingTable("StkInfo")
        i.CreateSettingTable("StkTrans")
        i.CreateSettingTable("CycleC")
    End Sub

#End Region

End Class
