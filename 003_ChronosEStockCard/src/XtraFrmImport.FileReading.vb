' Handles the import page of the form: choosing a source type and an error-file path, reading a
' delimited text file or an Excel sheet into string arrays, and listing database tables and their
' selectable columns. ReadFile and ReadXLS both fill the caller's list with one String array per
' data row, can put a header row into aryHeader, and leave the widest row width in iColumnCount.
' AddsheetList fills lstboxSheet and the index-aligned arySheetList, and ReadXLS reads the sheet
' at the selected index, so the sheet list must be filled first. AddTableList and AddList use a
' DBsetting connection to fill the table list and then both column combo editors, and AddList also
' rebuilds the default-value strings for the chosen table.
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors
Partial Public Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Import Variable"
    ''' <summary>
    ''' Largest field count of any row seen by the last ReadFile or ReadXLS call; ReadFile resets it
    ''' to zero at its start, while ReadXLS takes it from the first data row.
    ''' </summary>
    Private iColumnCount As Integer
    ''' <summary>
    ''' Column name for each lstboxTable entry, kept at the same index and filled by AddTableList.
    ''' </summary>
    Private aryTableID As New ArrayList
    ''' <summary>
    ''' Full sheet names from the Excel schema, index-aligned with lstboxSheet, whose entries lack
    ''' the last character.
    ''' </summary>
    Private arySheetList As New ArrayList
    ''' <summary>
    ''' These three strings are reset by AddList for each table; sDefault and sDefaultValue gain a
    ''' comma-led entry holding modGlobal.UserID when the table has a CreateBy column.
    ''' </summary>
    Private sInsert As String
    Private sDefault As String
    Private sDefaultValue As String
    ''' <summary>
    ''' Receives header rows as String arrays; it is declared without New, so it must be assigned
    ''' before a read adds a header, otherwise Add throws and the read returns False.
    ''' </summary>
    Private aryHeader As ArrayList
    ''' <summary>
    ''' Set by AddsheetList when the workbook schema cannot be read, marking that it fell back to
    ''' loading the database table list.
    ''' </summary>
    Private blnLoadSheetError As Boolean
    ''' <summary>
    ''' Combo editor filled with the same column names as cbxColumn, plus a leading blank entry.
    ''' </summary>
    Private riCbxColumn As RepositoryItemComboBox

#End Region

#Region "Import Event"
    ''' <summary>
    ''' Picks the output file path in a save dialog; a file need not exist, and choosing an existing
    ''' one brings up an overwrite prompt.
    ''' </summary>
    Private Sub cmdBrowseE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseE.Click
        Dim DialogResult As New DialogResult
        sfdExport.CheckFileExists = False
        sfdExport.OverwritePrompt = True
        sfdExport.Filter = "All Files (*.*)|*.*|Delimited(csv)|*.csv|Word (*.txt)|*.txt|Excel (*.xls)|*.xls|Xml files (*.xml)|*.xml"
        ' Preselects a filter from the chosen source type. Word text maps to the All Files filter
        ' (1), not the txt filter (3). Entries such as "Delimited (*.txt)" and "XLS (*.xls)" match
        ' no case, so the filter index stays as it was.
        Select Case lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString
            Case Is = "Word (*.txt)", Is = "All Files (*.*)"
                sfdExport.FilterIndex = 1
            Case Is = "Excel (*.xls)"
                sfdExport.FilterIndex = 4
            Case Is = "Delimited(csv)"
                sfdExport.FilterIndex = 2
            Case Is = "XML (*.xml)"
                sfdExport.FilterIndex = 5
        End Select
        sfdExport.FileName = ""
        sfdExport.RestoreDirectory = True
        DialogResult = sfdExport.ShowDialog()
        If DialogResult = DialogResult.OK Then
            ' FilterIndex now holds the filter the user left selected, so ending on the csv filter
            ' (2) switches the delimiter combo to its second entry.
            If sfdExport.FilterIndex = 2 Then cbxDelimiter.SelectedIndex = 1
            txtExportPath.Text = sfdExport.FileName
        End If
    End Sub

    ''' <summary>
    ''' Paints the focused item cyan and clears every other item, so the chosen column stays visible
    ''' after the list loses focus; nothing changes if no item has focus.
    ''' </summary>
    Private Sub lvColumn_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles lvColumn.LostFocus
        If lvColumn.FocusedItem IsNot Nothing Then
            For i As Integer = 0 To lvColumn.Items.Count - 1
                If i = lvColumn.FocusedItem.Index Then
                    lvColumn.Items(i).BackColor = Color.Cyan
                Else
                    lvColumn.Items(i).BackColor = Color.Empty
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The error-file path and its browse button can only be used while an error file is requested.
    ''' </summary>
    Private Sub chkErrorFile_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkErrorFile.CheckedChanged
        If chkErrorFile.Checked Then
            txtExportPath.Enabled = True
            cmdBrowseE.Enabled = True
        Else
            txtExportPath.Enabled = False
            cmdBrowseE.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Joins the three backup caution texts with blank lines into one warning, then returns focus
    ''' to the file-type list.
    ''' </summary>
    Private Sub cmdBackCaution_Click(ByVal sender As Object, ByVal e As EventArgs)
        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_IMPORT_BACKUP_CAUTION1 + vbNewLine + vbNewLine + My.Resources.Msg_TOOLS_IMPORT_BACKUP_CAUTION2 + vbNewLine + vbNewLine + My.Resources.Msg_TOOLS_IMPORT_BACKUP_CAUTION3, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        lstboxFileType.Focus()
    End Sub

    ''' <summary>
    ''' Any change of value runs the double-click handler, with Nothing as its event arguments.
    ''' </summary>
    Private Sub cbxColumn_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxColumn.EditValueChanged
        cbxColumn_Doubleclick(Me, Nothing)
    End Sub


    ''' <summary>
    ''' A new source type clears both paths and resets the options to header on and error file off.
    ''' </summary>
    Private Sub lstboxFileType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstboxFileType.SelectedIndexChanged
        txtExportPath.Text = ""
        txtImportPath.Text = ""
        chkErrorFile.Checked = False
        chkHeader.Checked = True
        chkHeader.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the column choice, since its entries belong to the previously selected table.
    ''' </summary>
    Private Sub lstboxTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstboxTable.SelectedIndexChanged
        cbxColumn.Text = ""
    End Sub

#End Region

#Region "Import Method"
    ''' <summary>
    ''' Reads txtImportPath line by line, skips blank lines and splits each line on sSpliter with
    ''' quote handling. A piece wrapped in quotes loses them. A piece that only opens a quote starts
    ''' a field that absorbs later pieces, even across lines, until a piece ends in a quote.
    ''' </summary>
    Private Function ReadFile(ByRef aryList As ArrayList, ByVal sSpliter As Char) As Boolean
        Dim blnAddTable As Boolean = False
        iColumnCount = 0
        Dim sAV As IO.StreamReader = Nothing
        Dim sLine As String
        Dim s() As String
        Dim k As Integer
        Dim s2() As String
        Dim i As Integer
        Dim blnamp As Boolean
        Dim blnEndAmp As Boolean
        Dim z As Integer
        Try
            ' True lets the reader detect the encoding from a byte order mark.
            sAV = New IO.StreamReader(txtImportPath.Text, True)
            sLine = sAV.ReadLine
            ReDim s(0)
            k = 0
            blnamp = False
            i = 0
            Do While Not sLine Is Nothing
                i = i + 1
                If sLine.ToString.Trim <> String.Empty Then
                    'Remove All Blank Line
                    s2 = sLine.Split(sSpliter)
                    ' While a quoted field is still open from the previous line, the array grows
                    ' by one less than the new piece count, because the first piece continues
                    ' field k. Otherwise a fresh array sized to the pieces is started and k
                    ' restarts at 0.
                    If blnamp = True Then
                        ReDim Preserve s(s2.Length + s.Length - 2)
                        ' blnEndAmp marks a continuation line: its pieces are joined to the open
                        ' field with a line break instead of the separator, and empty pieces are
                        ' dropped.
                        blnEndAmp = True
                    Else
                        k = 0
                        ReDim s(s2.Length - 1)
                        blnEndAmp = False
                    End If
                    ' Example with ',': the line a,"b,c",d splits into a | "b | c" | d. a goes to
                    ' s(0), "b opens s(1), c" closes it as b,c, and d goes to s(2). k ends at 3
                    ' while s has four slots, the last left Nothing.
                    For z = 0 To s2.Length - 1
                        If blnamp = True Then
                            ' An empty piece inside an open field stands for a separator that was
                            ' part of the quoted text, so one separator is appended.
                            If s2(z) = String.Empty OrElse s2(z) = "" Then
                                If blnEndAmp = False Then
                                    s(k) = s(k).Trim & sSpliter

                                End If

                            ElseIf s2(z).Substring(s2(z).Length - 1, 1) = """" Then
                                If blnEndAmp = True Then
                                    s(k) = s(k).Trim & vbNewLine & s2(z).Substring(0, s2(z).Length - 1).Trim
                                Else
                                    s(k) = s(k).Trim & sSpliter & s2(z).Substring(0, s2(z).Length - 1).Trim
                                End If

                                blnamp = False

                                k = k + 1
                            Else

                                If blnEndAmp = True Then

                                    s(k) = s(k).Trim & vbNewLine & s2(z).Trim

                                Else
                                    s(k) = s(k).Trim & sSpliter & s2(z).Trim
                                End If

                            End If
                        Else
                            ' Outside a quote, an empty or whitespace piece, or a lone quote,
                            ' gives an empty field.
                            If s2(z).Trim = String.Empty OrElse s2(z).Trim = "" OrElse s2(z).Trim = """" Then
                                s(k) = String.Empty
                                k = k + 1
                                Continue For
                            ElseIf s2(z).Substring(0, 1) = """" AndAlso s2(z).Substring(s2(z).Length - 1, 1).Trim = """" Then
                                s(k) = s2(z).Substring(1, s2(z).Length - 2).Trim
                                k = k + 1
                            ElseIf s2(z).Substring(0, 1) = """" Then
                                s(k) = s2(z).Substring(1, s2(z).Length - 1).Trim
                                blnamp = True

                            Else
                                s(k) = s2(z).Trim
                                k = k + 1
                            End If
                        End If
                    Next
                    ' A row is stored only once no quote is left open; otherwise the next line is
                    ' read into the same array.
                    If blnamp = True Then
                        sLine = sAV.ReadLine
                    Else


                        ' With chkHeader checked, the first stored row goes to aryHeader and every
                        ' later row goes to aryList.
                        If blnAddTable = False AndAlso Me.chkHeader.Checked Then
                            aryHeader.Add(s)
                        Else
                            aryList.Add(s)
                        End If
                        blnAddTable = True
                        sLine = sAV.ReadLine
                        ' iColumnCount keeps the largest count of completed fields over all rows,
                        ' the header included.
                        If k > iColumnCount Then iColumnCount = k
                    End If
                Else

                    sLine = sAV.ReadLine
                End If
            Loop

            sAV.Close()
            Return True
        Catch ex As Exception
            ' On any failure the reader is closed and False is returned; rows stored before the
            ' failure stay in aryList.
            If sAV IsNot Nothing Then sAV.Close()
            MessageBox.Show(My.Resources.Msg_TOOLS_IMPORT_EXCEPTION_READ_FILE & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads every row of the sheet selected in lstboxSheet through the Jet OLE DB provider into
    ''' aryList as trimmed strings, and the provider's column names into aryHeader.
    ''' </summary>
    Private Function ReadXLS(ByRef aryList As ArrayList, ByVal stXLSPath As String) As Boolean

        Dim objConn As OleDb.OleDbConnection = Nothing
        Dim objAdpt As OleDb.OleDbDataAdapter
        Dim objDS As DataSet
        Dim strConn As String
        Dim a() As String
        Dim i As Integer, j As Integer
        Dim s() As String

        Try
            Dim strFile As String
            strConn = "Provider=Microsoft.Jet.OLEDB.4.0;"

            strFile = "Data Source=" & stXLSPath & ";"

            ' HDR=Yes makes the first sheet row supply the column names, and IMEX=1 makes the
            ' provider read mixed-type columns as text.
            Dim ExtProp As String = " Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"";"
            strConn = strConn & strFile & ExtProp

            objConn = New OleDb.OleDbConnection(strConn)

            objConn.Open()

            ' arySheetList supplies the full sheet name at the index selected in lstboxSheet. The
            ' adapter is given the connection string, so it opens its own connection.
            objAdpt = New OleDb.OleDbDataAdapter("SELECT * From [" & arySheetList(lstboxSheet.SelectedIndex).ToString.Trim & "]", strConn)

            objDS = New DataSet()

            objAdpt.Fill(objDS)

            objConn.Close()

            ReDim a(0)

            ' The width is taken from the first data row, so a sheet with no data rows throws here
            ' and ends in the error branch.
            iColumnCount = objDS.Tables(0).Rows(0).ItemArray.Length

            For i = 0 To objDS.Tables(0).Rows.Count - 1

                ReDim a(objDS.Tables(0).Rows(i).ItemArray.Length - 1)
                For j = 0 To objDS.Tables(0).Rows(i).ItemArray.Length - 1
                    ' ToString turns database nulls into empty strings.
                    a(j) = objDS.Tables(0).Rows(i).Item(j).ToString.Trim

                Next
                aryList.Add(a)

            Next

            ' The header row is added whatever chkHeader says.
            ReDim s(iColumnCount - 1)
            For i = 0 To iColumnCount - 1
                s(i) = objDS.Tables(0).Columns(i).ColumnName
            Next
            aryHeader.Add(s)
            Return True
        Catch ex As Exception
            If objConn IsNot Nothing Then objConn.Close()
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Selects one row per column of every table from sys.columns through the given connection.
    ''' lstboxTable receives each row's table name, so a table appears once per column, and
    ''' aryTableID receives that column's name at the same index.
    ''' </summary>
    Private Function AddTableList(ByRef myLogin As DBsetting) As Boolean
        Try

            Dim da As New SqlDataAdapter
            da = New SqlDataAdapter
            Dim ds As New DataSet
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = myLogin.DBConnection
            da.SelectCommand.CommandText = "SELECT OBJECT_NAME(object_id) as TableName, name ,OBJECT_NAME(object_id) + '.' + name  FROM sys.columns WHERE OBJECT_NAME(object_id) in (select name from sysobjects where OBJECTPROPERTY(id, N'IsTable') = 1) "
            da.Fill(ds, "SysCreated_Tables")
            da.Dispose()
            ' Both lists are cleared before filling, so their indexes stay aligned.
            Me.lstboxTable.Items.Clear()
            aryTableID.Clear()

            For i = 0 To ds.Tables(0).Rows.Count - 1
                Me.lstboxTable.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString)
                aryTableID.Add(ds.Tables(0).Rows(i).Item(1).ToString)
            Next

            Return True
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Fills lstboxSheet with the tables in the workbook's schema, showing each name without its
    ''' last character, and fills arySheetList with the full name at the same index; ReadXLS later
    ''' puts that full name inside brackets.
    ''' </summary>
    Private Function AddsheetList(ByVal XLSpath As String) As Boolean
        Try

            Dim conn As System.Data.OleDb.OleDbConnection
            Dim a As DataTable
            Dim strConn As String
            Me.lstboxSheet.Items.Clear()
            arySheetList.Clear()

            strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & XLSpath & ";Extended Properties=Excel 8.0;"
            conn = New System.Data.OleDb.OleDbConnection(strConn)

            conn.Open()

            a = conn.GetSchema("Tables")

            conn.Close()

            For i = 0 To a.Rows.Count - 1
                lstboxSheet.Items.Add(a.Rows(i)("TABLE_NAME").ToString.Substring(0, a.Rows(i)("TABLE_NAME").ToString.Length - 1))
                arySheetList.Add(a.Rows(i)("TABLE_NAME").ToString)
            Next

            Return True
        Catch ex As Exception
            ' If the file cannot be read as a workbook, the database table list is loaded instead.
            ' With no tables a warning is shown; otherwise the table panel replaces the settings
            ' panel at the file-type position. Every path here returns False.
            blnLoadSheetError = True
            If AddTableList(modGlobal.setDB) = False Then Return False
            If Me.lstboxTable.Items.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_IMPORT_TABLE_NOT_FOUND, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                pnlTable.Visible = True
                pnlTable.BringToFront()
                pnlSetting.Visible = False
                pnlTable.Location = pnlFileType.Location
                cmdBack.Visible = True
                lstboxTable.Focus()
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills the source type list; cmdBrowseE_Click compares against these texts to choose a
    ''' filter.
    ''' </summary>
    Private Sub AddFileSource()
        lstboxFileType.Items.Clear()
        lstboxFileType.Items.Add("All Files (*.*)")
        lstboxFileType.Items.Add("Delimited (*.txt)")
        lstboxFileType.Items.Add("XLS (*.xls)")
        lstboxFileType.Items.Add("XML (*.xml)")
        lstboxFileType.Items.Add("Delimited(csv)")
        lstboxFileType.Items.Add("Word (*.txt)")
        lstboxFileType.Items.Add("Excel (*.xls)")
    End Sub

    ''' <summary>
    ''' Fills cbxColumn and riCbxColumn with column names for sTableName and resets the default
    ''' strings. Names come from INFORMATION_SCHEMA.COLUMNS rows whose TABLE_NAME equals a value in
    ''' the named table, filtered by DataTypeID.
    ''' </summary>
    Private Function AddList(ByRef myLogin As DBsetting, ByVal sTableName As String) As Boolean
        Try

            cbxColumn.Properties.Items.Clear()
            riCbxColumn.Items.Clear()

            Dim da As New SqlDataAdapter
            da = New SqlDataAdapter
            Dim ds As New DataSet
            Dim sbSQlCmd As New StringBuilder
            ' The join key depends on the table. customer joins on Name under the alias sys,
            ' filters on status and drops Status. itemcode joins on ITEMCODE and drops a fixed set
            ' of columns. customeritem joins on DockID, and all other tables join on Name.
            If modGlobal.GetTableName(sTableName).ToLower.Trim = "customer" Then

                sbSQlCmd.Append("SELECT [COLUMN_NAME] FROM ")
                sbSQlCmd.Append(modGlobal.GetTableName(sTableName))
                sbSQlCmd.Append(" sys")
                sbSQlCmd.Append(" INNER JOIN INFORMATION_SCHEMA.COLUMNS ON sys")
                sbSQlCmd.Append(".Name = TABLE_NAME WHERE DataTypeID in (167,175,239) and [status]=1 and [COLUMN_NAME] != 'Status' order by [COLUMN_NAME] ")

            ElseIf modGlobal.GetTableName(sTableName).ToLower.Trim = "itemcode" Then
                sbSQlCmd.Append("SELECT [COLUMN_NAME] FROM ")
                sbSQlCmd.Append(modGlobal.GetTableName(sTableName))
                sbSQlCmd.Append(" INNER JOIN INFORMATION_SCHEMA.COLUMNS ON " & modGlobal.GetTableName(sTableName) & ".ITEMCODE = TABLE_NAME WHERE DataTypeID in (167,175,239) and [status]=1 and COLUMN_NAME not in ('MasterPrice2','MasterPrice3','Status','UpSize','DownSize','SpecialOfferEndDate','ManageType','tscode','TSCheckCode') order by [COLUMN_NAME] ")

            ElseIf modGlobal.GetTableName(sTableName).ToLower.Trim = "customeritem" Then

                sbSQlCmd.Append("SELECT [COLUMN_NAME] FROM ")
                sbSQlCmd.Append(modGlobal.GetTableName(sTableName))
                sbSQlCmd.Append(" INNER JOIN INFORMATION_SCHEMA.COLUMNS ON " & modGlobal.GetTableName(sTableName) & ".DockID = TABLE_NAME WHERE DataTypeID in (167,175,239)  order by [COLUMN_NAME] ")
            Else
                sbSQlCmd.Append("SELECT [COLUMN_NAME] FROM ")
                sbSQlCmd.Append(modGlobal.GetTableName(sTableName))
                sbSQlCmd.Append(" INNER JOIN INFORMATION_SCHEMA.COLUMNS ON " & modGlobal.GetTableName(sTableName) & ".Name = TABLE_NAME WHERE DataTypeID in (167,175,239)  order by [COLUMN_NAME] ")
            End If
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = myLogin.DBConnection
            da.SelectCommand.CommandText = sbSQlCmd.ToString
            da.Fill(ds, "SysColumnList")

            da.Dispose()
            sInsert = String.Empty
            sDefault = String.Empty
            sDefaultValue = String.Empty

            ' riCbxColumn gets a leading blank entry that cbxColumn does not, so each name's index
            ' in riCbxColumn is one higher than in cbxColumn.
            riCbxColumn.Items.Add("")

            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' This test is exact and case-sensitive, unlike the trimmed lowercase test above;
                ' for itemcode every column is offered.
                Select Case modGlobal.GetTableName(sTableName)
                    Case Is = "itemcode"
                        cbxColumn.Properties.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString)
                        riCbxColumn.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString)
                    Case Else
                        ' For other tables, CreateBy and CreateDate are kept out of both lists.
                        ' CreateBy instead appends a comma and modGlobal.UserID to sDefault, and a
                        ' comma, a quote and the user ID to sDefaultValue.
                        If ds.Tables(0).Rows(i).Item(0).ToString.Equals("CreateBy") Then
                            sInsert &= ""
                            sDefault = sDefault & "," & modGlobal.UserID
                            sDefaultValue = sDefaultValue & ",'" & modGlobal.UserID
                        ElseIf ds.Tables(0).Rows(i).Item(0).ToString.Equals("CreateDate") Then
                            sInsert &= ""
                            sDefault &= ""
                            sDefaultValue &= ""
                        Else
                            cbxColumn.Properties.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString)
                            riCbxColumn.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString)
                        End If
                End Select

            Next

            Return True
        Catch ex As Exception
            ' Any query failure is shown to the user and returns False, leaving the combo lists
            ' cleared or partly filled.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try
    End Function
#End Region

End Class
