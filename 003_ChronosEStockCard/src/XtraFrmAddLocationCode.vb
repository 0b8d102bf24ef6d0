' A dialog that builds a new location code for a racking, checks it, and adds it as a row to a
' DataSet the caller supplies. Before showing it, the caller sets dsLocation, Racking,
' LocationName and AddToWhichPart. Load copies the racking's string properties into the prefix,
' item-limit and auto-increment controls, and Shown then proposes the first unused code built from
' those values. Accept runs four validators and appends the row only if every one passes. The
' racking-name box and the code box are linked, so changing the name rewrites the front of the
' code. The screen layout is loaded in Load and saved when the form closes.
Imports DevExpress.XtraEditors
Imports Chronos.CPM.Controls
Partial Public Class XtraFrmAddLocationCode
    ''' <summary>
    ''' These are set in Load from the racking's RackLevelCounter and RackColCounter and used only
    ''' by the suggestion loop in Shown. They stay 0 when the racking has no integer value for them.
    ''' </summary>
    Private CountLevel, CountRecordsOnRow As Integer
    ''' <summary>
    ''' The same DataSet serves three roles: Tables(0) is searched for duplicate codes, LOC_TABLE
    ''' receives the new row, and the caller sees the added row through dsLocation after the form
    ''' closes.
    ''' </summary>
    Private dsLocationValue As DataSet
#Region "................. Property ................."
    Public Property dsLocation() As DataSet
        Get
            Return dsLocationValue
        End Get
        Set(ByVal value As DataSet)
            dsLocationValue = value
        End Set
    End Property

    ''' <summary>
    ''' Load and Shown read this control's string properties by key as defaults. When it is Nothing,
    ''' both skip that work, and Shown offers no suggestion.
    ''' </summary>
    Private RackingValue As PTextBox
    Public Property Racking() As PTextBox
        Get
            Return RackingValue
        End Get
        Set(ByVal value As PTextBox)
            RackingValue = value
        End Set
    End Property

    Private AddToWhichPartValue As String
    Public Property AddToWhichPart() As String
        Get
            Return AddToWhichPartValue
        End Get
        Set(ByVal value As String)
            AddToWhichPartValue = value
        End Set
    End Property

    Private LocationNameValue As String
    Public Property LocationName() As String
        Get
            Return LocationNameValue
        End Get
        Set(ByVal value As String)
            LocationNameValue = value
        End Set
    End Property
#End Region

#Region "................. Private Function ................."
    ''' <summary>
    ''' Returns -1 after showing a message and focusing the box, or 0 when the text is a positive
    ''' integer. For example, a blank entry fails the first check, "abc" fails the second and "0"
    ''' fails the third.
    ''' </summary>
    Private Function ValidateLevel() As Integer
        If txtRackLevel.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_ENTER_RACKING_LEVEL_VALUE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRackLevel.Focus()
            Return -1
        End If

        If Not Common.IsInteger(txtRackLevel.Text) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRackLevel.Focus()
            Return -1
        End If

        If CInt(txtRackLevel.Text) <= 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_AND_GREATER_ZERO_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRackLevel.Focus()
            Return -1
        End If

        Return 0
    End Function

    ''' <summary>
    ''' The rack-column box goes through the same three checks, blank, integer and above zero, with
    ''' the same -1 or 0 result.
    ''' </summary>
    Private Function ValidateColumn() As Integer
        If txtRackCol.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_ENTER_RACKING_LEVEL_VALUE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRackCol.Focus()
            Return -1
        End If

        If Not Common.IsInteger(txtRackCol.Text) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRackCol.Focus()
            Return -1
        End If

        If CInt(txtRackCol.Text) <= 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_AND_GREATER_ZERO_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRackCol.Focus()
            Return -1
        End If

        Return 0
    End Function

    Private Function ValidateLocationCode() As Integer
        'check location code is required
        If txtLocationCode.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_MUST_ENTER_LOCATION_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLocationCode.Focus()
            Return -1
        Else
            'check duplicate
            Dim drSupCodes() As DataRow = If(dsLocationValue Is Nothing OrElse dsLocationValue.Tables.Count = 0, New DataRow() {}, dsLocationValue.Tables(0).Select(LOCATIONCODE_COLUMN & "='" & tosqlstr(txtLocationCode.Text) & "'"))
            If drSupCodes.Length > 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_LOCATION_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtLocationCode.Focus()
                Return -1
            End If
        End If

        Return 0
    End Function

    Private Function ValidateItemLimit() As Integer
        'check item limit is required
        If txtItemLimit.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_MUST_ENTER_LOCATION_ITEM_LIMIT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtItemLimit.Focus()
            Return -1
        Else
            ' Text that Common.IsInteger accepts must be above zero. Any other text passes only
            ' if, trimmed and upper-cased, it equals INFINITY, so " infinity " is accepted.
            If Common.IsInteger(txtItemLimit.Text) Then
                If CInt(txtItemLimit.Text) <= 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_GREATER_ZERO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtItemLimit.Focus()
                    Return -1
                End If
            Else
                If txtItemLimit.Text.Trim.ToUpper <> "INFINITY" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_ACCEPT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtItemLimit.Focus()
                    Return -1
                End If
            End If
        End If
    End Function
#End Region

#Region "................. Private Event ................."

    ''' <summary>
    ''' The layout is stored under this form's Name, the current user ID and the company ID, the
    ''' same keys that Load passes to LoadLayout.
    ''' </summary>
    Private Sub XtraFrmAddLocationCode_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'save Layout
        GSavelayout(XtraFrmAddLocationCodeConvertedLayout, Name, gUserInfo.UserID, gCompanyID)
    End Sub

    Private Sub XtraFrmAddLocationCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Racking Is Nothing Then
            ' A name supplied by the racking locks the box. Setting the text here also raises
            ' TextChanged, which puts the name at the front of the code.
            If Racking.GetStringProperty("LocationName") IsNot Nothing Then
                txtRackingName.Text = Racking.GetStringProperty("LocationName")
                txtRackingName.Enabled = False
            Else
                txtRackingName.Enabled = True
            End If

            ' Each counter is kept only when its text is an integer; otherwise the field stays 0.
            If Racking.GetStringProperty("RackColCounter") IsNot Nothing Then
                If Common.IsInteger(Racking.GetStringProperty("RackColCounter")) Then
                    CountRecordsOnRow = Racking.GetStringProperty("RackColCounter")
                End If
            End If

            If Racking.GetStringProperty("RackLevelCounter") IsNot Nothing Then
                If Common.IsInteger(Racking.GetStringProperty("RackLevelCounter")) Then
                    CountLevel = Racking.GetStringProperty("RackLevelCounter")
                End If
            End If

            If Racking.GetStringProperty("RackLevel") IsNot Nothing Then
                TxtRackLevelPrefix.Text = Racking.GetStringProperty("RackLevel").ToString
            End If

            If Racking.GetStringProperty("Racklevel") IsNot Nothing Then
                txtRackColPrefix.Text = Racking.GetStringProperty("Racklevel")
            End If

            ' This read comes after the one above, so when RackCol is present its value is the one
            ' left in the column-prefix box.
            If Racking.GetStringProperty("RackCol") IsNot Nothing Then
                txtRackColPrefix.Text = Racking.GetStringProperty("RackCol")
            End If

            If Racking.GetStringProperty("RackColLimit") IsNot Nothing AndAlso Racking.GetStringProperty("RackColLimit").Trim <> String.Empty Then
                txtItemLimit.Text = Racking.GetStringProperty("RackColLimit")
            End If


            ' Convert.ToBoolean accepts only "True" or "False", in any case, and throws on other
            ' text. When the property is absent, neither radio button is changed here.
            If Not Racking.GetStringProperty("RackAutoIncrement") Is Nothing Then
                If Convert.ToBoolean(Racking.GetStringProperty("RackAutoIncrement")) = True Then
                    RdTrue.Checked = True
                    Rdfalse.Checked = False
                Else
                    RdTrue.Checked = False
                    Rdfalse.Checked = True
                End If

            End If


        End If

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        'load Layout
        If LoadLayout(XtraFrmAddLocationCodeConvertedLayout, Name, gUserInfo.UserID, gCompanyID) = True Then
            Dim localize As clsChronosLocalization = New clsChronosLocalization(Me, True)
            localize.Localize()
        Else
            Dim localize As clsChronosLocalization = New clsChronosLocalization(Me, False)
            localize.Localize()
        End If
        clsUpgradePadding.UpgradePad(XtraFrmAddLocationCodeConvertedLayout, xduPadHandle)

        txtArea.Text = LocationName
        Me.txtLocationCode.Properties.ReadOnly = False

    End Sub

    ''' <summary>
    ''' The validators run in a fixed order and stop at the first failure, so the user sees one
    ''' message at a time and the form stays open.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        'validate first
        If ValidateLevel() < 0 Then Exit Sub
        If ValidateColumn() < 0 Then Exit Sub
        If ValidateItemLimit() < 0 Then Exit Sub
        If ValidateLocationCode() < 0 Then Exit Sub

        ' If no DataSet, table or LOC_TABLE is available, the form still closes, but no row is
        ' added.
        If Not dsLocationValue Is Nothing Then
            If dsLocationValue.Tables.Count > 0 Then
                If Not dsLocationValue.Tables(LOC_TABLE) Is Nothing Then

                    Dim drnew As DataRow = dsLocationValue.Tables(LOC_TABLE).NewRow()
                    drnew(ITEM_PARTNAME) = txtRackingName.Text.Trim
                    drnew(AREANAME_COLUMN) = LocationName
                    ' The same trimmed code is written to both the LOCATION_TABLE column and the
                    ' LOCATIONCODE_COLUMN column.
                    drnew(LOCATION_TABLE) = txtLocationCode.Text.Trim
                    drnew(LOCATIONCODE_COLUMN) = txtLocationCode.Text.Trim
                    drnew(LocationItemLimitColumn) = txtItemLimit.Text.Trim
                    drnew(ITEM_PART_LOCATION) = ""

                    ' If neither radio button is checked, LocationIsAutoIncrement keeps the
                    ' column's default value.
                    If RdTrue.Checked = True Then
                        drnew(LocationIsAutoIncrement) = True
                    ElseIf Rdfalse.Checked Then
                        drnew(LocationIsAutoIncrement) = False
                    End If

                    drnew(LocationRackLevel) = txtRackLevel.Text.Trim
                    drnew(LocationRackCol) = txtRackCol.Text.Trim
                    drnew(LocationRackLevelPrefix) = TxtRackLevelPrefix.Text.Trim
                    drnew(LocationRackColPrefix) = txtRackColPrefix.Text.Trim

                    dsLocationValue.Tables(LOC_TABLE).Rows.Add(drnew)
                End If
            End If
        End If

        Me.Close()

    End Sub


    ''' <summary>
    ''' Shown fires after Load, so the racking name, prefixes and counters are already filled in
    ''' when the suggestion is built.
    ''' </summary>
    Private Sub XtraFrmAddLocationCode_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Racking IsNot Nothing Then
            Dim SuggestText As String = String.Empty
            Dim countLocation As Integer = 1
            ' The suggestion starts one level above the racking's level counter, at column 1.
            Dim countRow As Integer = CountLevel + 1

            'loop untill found suggest value
            Do
                ' For example, with name "R1", level prefix "L", column prefix "C" and CountLevel
                ' 2, the first candidate is "R1-L3-C1".
                SuggestText = txtRackingName.Text & "-" & TxtRackLevelPrefix.Text & countRow & "-" & txtRackColPrefix.Text & countLocation

                'check duplicate
                Dim drSupCodes() As DataRow = dsLocationValue.Tables(0).Select(LOCATIONCODE_COLUMN & "='" & tosqlstr(SuggestText) & "'")
                If drSupCodes.Length = 0 Then Exit Do

                countLocation = countLocation + 1
                ' With CountRecordsOnRow 3, the candidates "R1-L3-C1" to "R1-L3-C3" are tried, and
                ' then the search wraps to "R1-L4-C1". With a counter of 0, every taken candidate
                ' moves straight to the next level at column 1.
                If countLocation > CountRecordsOnRow Then
                    countLocation = 1
                    countRow = countRow + 1
                End If


            Loop

            'show dialog message
            Dim DLGR As DialogResult
            ' Choosing Yes replaces the code box with the suggestion. Choosing No keeps whatever
            ' the racking-name handler put there and moves focus to the box.
            DLGR = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_SUGGEST_WORD_START & SuggestText & My.Resources.Msg_ADDLOCATION_SUGGEST_WORD_END, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            'use suggesst
            If DLGR = Windows.Forms.DialogResult.Yes Then
                txtLocationCode.Text = SuggestText
            Else
                txtLocationCode.Focus()
            End If

        ElseIf AddToWhichPart = AREA Then
            'do nothing

        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This holds the racking name most recently put at the front of the code, so the next change
    ''' can strip it off. It starts empty, so the first change only prepends.
    ''' </summary>
    Private PrevRackingName As String = String.Empty

    Private Sub txtRackingName_TextChanged(sender As Object, e As EventArgs) Handles txtRackingName.TextChanged
        ' Each change replaces the racking name in front of the code with the current name.
        ' Setting the name in Load also fires this.
        Dim codeText As String = txtLocationCode.Text
        ' The old name is removed only if the code still begins with it. For example, changing the
        ' previous name "R1" to "R2" turns "R1-L3-C1" into "R2-L3-C1". If the code no longer
        ' starts with "R1", the new name is put in front of the whole text.
        If PrevRackingName <> String.Empty AndAlso codeText.StartsWith(PrevRackingName, StringComparison.Ordinal) Then
            codeText = codeText.Substring(PrevRackingName.Length)
        End If
        txtLocationCode.Text = codeText.Insert(0, txtRackingName.Text)
        PrevRackingName = txtRackingName.Text
    End Sub

#End Region

End Class
