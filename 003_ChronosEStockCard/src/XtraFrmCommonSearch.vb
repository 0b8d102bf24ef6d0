' Runs a modal keyword search over one of several lookup sources and returns the entries the user
' ticks. SearchRecordResults sets up a new form and shows it. Pressing Enter or the keyword button
' calls doSearch, which fills chklist with a header entry at index 0 and then one "code | name"
' entry per row. The list's click, key and selection handlers all go through checkUncheckSingle,
' which keeps the ticks in line with the single- or multi-select mode held in m_AllowSMR.
' Accepting splits the ticked entries back into codes and names and writes them into
' m_SearchResult, which the shared function returns after the dialog closes.
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmCommonSearch
    ''' <summary>
    ''' Filled by cmdAccept_Click or marked by cmdCancel_Click, and handed back to the caller after
    ''' the form is disposed.
    ''' </summary>
    Public m_SearchResult As New SearchRecordResult
    ''' <summary>
    ''' When True, index 0 of chklist is an "All" entry and several entries may be ticked. When
    ''' False, index 0 is a "---" entry and selecting keeps at most one entry ticked.
    ''' </summary>
    Private m_AllowSMR As Boolean = True
    ''' <summary>
    ''' Chooses the lookup in doSearch. A value that matches none of its cases leaves an empty
    ''' DataSet, so the user gets the no-result message.
    ''' </summary>
    Public m_TableName As String = ""

    ''' <summary>
    ''' Blocks until the dialog closes and then returns its result. A blank Display_Name keeps the
    ''' form's own caption.
    ''' </summary>
    Public Shared Function SearchRecordResults(ByVal Table_Name As String, _
                                               Optional ByVal Display_Name As String = "Search", _
                                               Optional ByVal AllowSelectMultipleRecord As Boolean = True) As SearchRecordResult
        Dim f As New XtraFrmCommonSearch
        f.m_TableName = Table_Name
        If Display_Name.Trim <> String.Empty Then f.Text = Display_Name
        f.m_AllowSMR = AllowSelectMultipleRecord
        If AllowSelectMultipleRecord = False Then
            f.lblMsg.Text = My.Resources.String_COM_lblMsg_Text
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        ' m_SearchResult is read afterwards through the field's reference.
        f.ShowDialog()
        f.Dispose()

        Return f.m_SearchResult
    End Function

    Private Sub checkUncheckSingle(ByVal tmpchk As CheckedListBox, Optional ByVal IgnoreMultipleSelect As Boolean = True)
        If tmpchk Is Nothing OrElse tmpchk.Items.Count = 0 Then Exit Sub
        If IgnoreMultipleSelect = False Then
            ' In single-select mode, selecting the "---" header only clears its tick. Selecting
            ' any other entry clears every tick and then ticks that entry, so ticks on 2 and 5
            ' with 3 selected end as one tick on 3.
            If tmpchk.SelectedIndex < 0 Then Exit Sub
            If tmpchk.SelectedIndex = 0 Then tmpchk.SetItemChecked(0, False) : Exit Sub

            ' CheckedIndices is live, so each uncheck removes its first element and the loop ends
            ' once the collection is empty.
            Dim chkIdx = tmpchk.CheckedIndices
            Do While chkIdx.Count > 0
                tmpchk.SetItemChecked(chkIdx.Item(0), False)
            Loop
            tmpchk.SetItemChecked(tmpchk.SelectedIndex, True)
        Else
            ' In multi-select mode, selecting "All" while it is ticked makes it the only tick.
            ' Selecting another entry while "All" is ticked drops the "All" tick.
            If tmpchk.GetItemChecked(0) Then
                If tmpchk.SelectedIndex = 0 Then
                    Dim chkIdx = tmpchk.CheckedIndices
                    Do While chkIdx.Count > 0
                        tmpchk.SetItemChecked(chkIdx.Item(0), False)
                    Loop
                    tmpchk.SetItemChecked(0, True)
                Else
                    tmpchk.SetItemChecked(0, False)
                End If
            End If

            ' If nothing is left ticked, "All" is ticked again, so a multi-select list always
            ' keeps at least one tick.
            checkUncheck_All_Exist(tmpchk)
        End If
    End Sub

    Private Sub checkUncheck_All_Exist(ByVal tmpchk As CheckedListBox)
        ' The m_AllowSMR check means the "---" header is never ticked here in single mode. This
        ' assumes the list has at least one item.
        If (m_AllowSMR) AndAlso tmpchk.CheckedItems.Count = 0 Then tmpchk.SetItemChecked(0, True)
    End Sub

    Private Sub doSearch()
        ' A blank keyword does nothing and keeps the current list.
        If txtKeyword.Text.Trim = String.Empty Then Exit Sub
        Dim ds As New DataSet
        Select Case m_TableName
            Case "SERIAL"
                ds = LookupSerialNobyKeyword(SessSessionID, UserID, txtKeyword.Text.Trim.NoCommaStr)
            Case "SUPPLIER"
                ds = LookupSupplierbyKeyword(SessSessionID, UserID, txtKeyword.Text.Trim.NoCommaStr)
            Case "CUSTOMER"
                ds = LookupCustomerbyKeyword(SessSessionID, UserID, txtKeyword.Text.Trim.NoCommaStr)
            Case "TXN_NO_CYCLECNT"
                ds = LookupCycleCountTxnNoByKeyword(SessSessionID, UserID, txtKeyword.Text.Trim.NoCommaStr)
            Case "CUSTOMER_DETAILS"
                ds = LookupCustomerDetailsbyKeyword(SessSessionID, UserID, txtKeyword.Text.Trim.NoCommaStr)
            Case "AREA_INFO"
                ds = LookupAreaInfobyKeyword(SessSessionID, UserID, txtKeyword.Text.Trim.NoCommaStr)
        End Select
        ' When nothing is found, the previous list stays as it is and the keyword is selected so
        ' it can be typed over.
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtKeyword.SelectAll()
            txtKeyword.Focus()
            Exit Sub
        End If

        ' The header is always at index 0, and both checkUncheckSingle and cmdAccept_Click rely on
        ' that position.
        chklist.Items.Clear()
        If m_AllowSMR = True Then
            chklist.Items.Add("All", CheckState.Checked)
        Else
            chklist.Items.Add("---", CheckState.Unchecked)
        End If

        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' A one-column row gives a bare code. Otherwise only the first two columns are used,
            ' joined by RECSEP so cmdAccept_Click can split them again, e.g. "S01" and "Red"
            ' become "S01 | Red".
            If ds.Tables(0).Columns.Count <= 1 Then
                chklist.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString, CheckState.Unchecked)
            Else
                chklist.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString & RECSEP & ds.Tables(0).Rows(i).Item(1).ToString, CheckState.Unchecked)

            End If
        Next
        ' Clearing the keyword raises TextChanged, and its blank-text check stops it from
        ' selecting an entry.
        txtKeyword.Text = ""
        txtKeyword.Focus()
    End Sub

#Region " Form "
    Private Sub XtraFrmCommonSearch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The layout is keyed by the current user and the company ID, so each pair keeps its own
        ' file.
        SessLayoutSave(LayoutControl1, Name, CurrentUser.UserID, UserID)
    End Sub

    Private Sub XtraFrmCommonSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplyDefaultSkin(Me)

        setActiveBackColor(Me)

        SessLayoutReg(LayoutControl1, Name, CurrentUser.UserID, UserID)

        ' The padding upgrade runs only while the settings flag is False, and the flag is set
        ' right after it.
        If My.Settings.UpgFrmCommonSearchPad = False Then
            clsUpgradePadding.UpgradePad(LayoutControl1, DefLayOutPading)
            My.Settings.UpgFrmCommonSearchPad = True
        End If

        txtKeyword.Properties.Buttons(0).Caption = My.Resources.String_COM_txtKeyword_ButtonCaption
    End Sub

    Private Sub XtraFrmCommonSearch_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtKeyword.Focus()
    End Sub


    Private Sub XtraFrmCommonSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' ChrW(27) is Escape. Closing this way leaves m_SearchResult as it was, unlike
        ' cmdCancel_Click.
        If e.KeyChar = ChrW(27) Then Me.Close()
    End Sub
#End Region

#Region " chklist "
    Private Sub chklist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklist.DoubleClick
        ' Double-click and Space apply the tick rules to the selected entry in the current mode.
        checkUncheckSingle(chklist, m_AllowSMR)
    End Sub

    Private Sub chklist_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chklist.KeyUp
        If e.KeyCode = Keys.Space Then
            checkUncheckSingle(chklist, m_AllowSMR)
        End If
    End Sub

    Private Sub chklist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklist.SelectedIndexChanged
        ' This also runs when txtKeyword_TextChanged selects an entry, so in single mode a typed
        ' match becomes the ticked entry.
        checkUncheckSingle(chklist, m_AllowSMR)
    End Sub

#End Region

#Region " txtKeyword "

    Private Sub txtKeyword_ButtonPressed(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKeyword.ButtonPressed
        doSearch()
    End Sub

    Private Sub txtKeyword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyword.KeyPress
        If e.KeyChar = ChrW(13) Then doSearch()
    End Sub

    Private Sub txtKeyword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyword.TextChanged
        ' Selects the first entry that contains the keyword, ignoring case. The header counts too,
        ' so "al" selects "All" in multi mode. Focus goes back to the keyword box so typing can
        ' continue.
        If txtKeyword.Text.Trim = String.Empty Then Exit Sub
        Dim i As Integer
        For i = 0 To chklist.Items.Count - 1
            Dim chkData As String = chklist.Items(i).ToString.ToUpper
            If chkData.Contains(txtKeyword.Text.Trim.ToUpper) = True Then
                chklist.SetSelected(i, True)
                txtKeyword.Focus()
                Exit For
            End If
        Next
    End Sub
#End Region

#Region " cmdCancel "
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If m_SearchResult IsNot Nothing Then m_SearchResult.bStatus = False
        Close()
    End Sub
#End Region

#Region " cmdAccept "
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        ' With no tick, accepting does nothing and the dialog stays open.
        If chklist.CheckedItems.Count = 0 Then Exit Sub
        Dim i As Integer
        Dim sSearchBy As New Text.StringBuilder
        Dim arrCode As New ArrayList
        Dim sWhereClause As New Text.StringBuilder
        Dim sViewDescWhereClause As New Text.StringBuilder
        Dim arrDesc As New ArrayList
        Dim sViewDescBy As New Text.StringBuilder
        ' A ticked index 0 takes every data entry from index 1 on, whatever its own tick.
        ' Otherwise only the ticked entries are taken, and index 0 is then unticked so it is never
        ' included.
        If chklist.GetItemChecked(0) = True Then
            For i = 1 To chklist.Items.Count - 1
                Dim tmp As String = chklist.Items(i).ToString
                ' Splitting "S01 | Red" on REC_SEP_CHAR gives "S01 " and " Red", which are trimmed
                ' to the code and the name. Any text after a second separator is dropped.
                Dim itmp() As String = tmp.Split(REC_SEP_CHAR)
                If itmp.Length > 1 Then
                    arrCode.Add(itmp(0).Trim)
                    arrDesc.Add(itmp(1).Trim)
                    If sSearchBy.ToString <> String.Empty Then sSearchBy.Append(",")
                    sSearchBy.Append("'" & itmp(0).Trim.NoCommaStr & "'")

                    If sViewDescWhereClause.ToString <> String.Empty Then sViewDescWhereClause.Append(",")
                    sViewDescWhereClause.Append("'" & itmp(1).Trim.NoCommaStr & "'")

                    If sWhereClause.ToString <> String.Empty Then sWhereClause.Append(" OR ")
                    sWhereClause.Append(itmp(0).Trim)

                    If sViewDescBy.ToString <> String.Empty Then sViewDescBy.Append(" OR ")
                    sViewDescBy.Append(itmp(1).Trim)

                ElseIf itmp.Length > 0 Then
                    arrCode.Add(itmp(0).Trim)
                    If sSearchBy.ToString <> String.Empty Then sSearchBy.Append(",")
                    sSearchBy.Append("'" & itmp(0).Trim.NoCommaStr & "'")

                    If sWhereClause.ToString <> String.Empty Then sWhereClause.Append(" OR ")
                    sWhereClause.Append(itmp(0).Trim)
                End If
            Next

        Else
            For i = 0 To chklist.CheckedItems.Count - 1
                Dim tmp As String = chklist.CheckedItems(i).ToString
                Dim itmp() As String = tmp.Split(REC_SEP_CHAR)
                If itmp.Length > 1 Then
                    arrCode.Add(itmp(0).Trim)
                    arrDesc.Add(itmp(1).Trim)
                    If sSearchBy.ToString <> String.Empty Then sSearchBy.Append(",")
                    sSearchBy.Append("'" & itmp(0).Trim.NoCommaStr & "'")

                    If sViewDescWhereClause.ToString <> String.Empty Then sViewDescWhereClause.Append(",")
                    sViewDescWhereClause.Append("'" & itmp(1).Trim.NoCommaStr & "'")

                    If sWhereClause.ToString <> String.Empty Then sWhereClause.Append(" OR ")
                    sWhereClause.Append(itmp(0).Trim)

                    If sViewDescBy.ToString <> String.Empty Then sViewDescBy.Append(" OR ")
                    sViewDescBy.Append(itmp(1).Trim)
                ElseIf itmp.Length > 0 Then
                    arrCode.Add(itmp(0).Trim)
                    If sSearchBy.ToString <> String.Empty Then sSearchBy.Append(",")
                    sSearchBy.Append("'" & itmp(0).Trim.NoCommaStr & "'")

                    If sWhereClause.ToString <> String.Empty Then sWhereClause.Append(" OR ")
                    sWhereClause.Append(itmp(0).Trim)
                End If
            Next
        End If
        ' For "S01 | Red" and "S02 | Blue", strWhereClause gets the quoted codes after NoCommaStr
        ' joined by commas, and strItemDisplay gets "S01 OR S02". The two description fields get
        ' the same forms built from Red and Blue. Single-column entries leave the description list
        ' and fields empty.
        m_SearchResult.bStatus = True
        m_SearchResult.arrCode = arrCode
        m_SearchResult.strWhereClause = sSearchBy.ToString
        m_SearchResult.strItemDisplay = sWhereClause.ToString
        m_SearchResult.arrDescription = arrDesc
        m_SearchResult.strDescWhereClause = sViewDescWhereClause.ToString
        m_SearchResult.strDescItemDisplay = sViewDescBy.ToString
        Close()
    End Sub
#End Region

#Region "Members the search uses"
    ''' <summary>The session's connection and company under the names the search uses.</summary>
    Private ReadOnly Property SessSessionID As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' Returns the company ID. The layout calls pass CurrentUser.UserID separately as the user.
    ''' </summary>
    Private ReadOnly Property UserID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>A list entry is code, separator, name; the code is the text before REC_SEP_CHAR.</summary>
    Private Const RECSEP As String = " | "
    ''' <summary>
    ''' Splits on the bar alone; Trim in cmdAccept_Click removes the spaces RECSEP puts around it.
    ''' </summary>
    Private Const REC_SEP_CHAR As Char = "|"c
    ''' <summary>Padding the layout upgrade gives the items.</summary>
    Private Const DefLayOutPading As Integer = 2

    Private Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As String
        ' For example, name "XtraFrmCommonSearch", user "u1" and company 3 give
        ' StartupPath\Customization\XtraFrmCommonSearch_u1_3.xml.
        Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & intCompanyID & ".xml")
    End Function

    ''' <summary>Keeps the search window's layout for the user.</summary>
    Private Sub SessLayoutSave(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Dim strFile As String = LayoutFile(strName, strUserID, intCompanyID)
        ' Creating the folder first lets the first save succeed, and it does nothing when the
        ' folder already exists.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
        lyc.SaveLayoutToXml(strFile)
    End Sub

    ''' <summary>Restores the layout the user saved, if any.</summary>
    Private Sub SessLayoutReg(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Dim strFile As String = LayoutFile(strName, strUserID, intCompanyID)
        ' With no saved file, the layout from the form's own design is kept.
        If IO.File.Exists(strFile) Then lyc.RestoreLayoutFromXml(strFile)
    End Sub

    ''' <summary>Search type that lists the suppliers (m_TableName "SUPPLIER").</summary>
    Public Const strSupplierSearchType As String = "SUPPLIER"
    ''' <summary>Search type that lists the customers (m_TableName "CUSTOMER").</summary>
    Public Const strCustomerSearchType As String = "CUSTOMER"
#End Region

End Class
