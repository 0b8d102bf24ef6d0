' Dialog for adding or editing one storage rack in a location layout. It reads the rack's settings
' from the string properties of the Racking text box and lets the user change its code, column and
' level counts, prefixes and limits. On accept it writes those settings back and keeps the rack's
' bin rows in the first table of dsLocation in step. Load runs ProcessInputData, which fills the
' controls with defaults in add mode or from Racking in edit mode; Shown then checks the database
' and, when the rack is already stored there, blocks shrinking it. In edit mode the accept handler
' renames, relabels and resizes before SetRackOrignValue, because those steps compare the controls
' with the old values still held on Racking.
Imports Chronos.CPM.Controls
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmLocationRackEditing

#Region "Declaration"

    ''' <summary>
    ''' Companion line shape whose Name is set to the new rack code on rename; it may be Nothing.
    ''' </summary>
    Public Property RackingArrow As PLine
    ''' <summary>
    ''' Rack text box whose Text is the rack code and whose string properties, keyed by LocationTAG,
    ''' hold the saved settings. Accept in either mode uses it directly, so it must be assigned
    ''' before the dialog is shown.
    ''' </summary>
    Public Property Racking As PTextBox
    ''' <summary>
    ''' Copied into the Location column of every new bin row and shown in txtArea.
    ''' </summary>
    Public Property LocationName As String
    ''' <summary>
    ''' Compared with MODE_ADDNEW and MODE_EDITING. With any other value, Accept skips both branches
    ''' and just closes with Canceled set to False.
    ''' </summary>
    Dim m_strTableMode As String
    ''' <summary>
    ''' Bin rows live in Tables(0): one row per level and column pair, grouped under the rack code
    ''' in taGName.
    ''' </summary>
    Dim m_dsLocation As DataSet
    ''' <summary>
    ''' When True, bin labels are built without dashes. It is loaded from IGNORE_DASH and follows
    ''' the checkbox afterwards.
    ''' </summary>
    Private _isOrignIgnoreDash As Boolean = False
    ''' <summary>
    ''' Highest taGID in the bin table when the dialog opened, advanced by one for each bin row
    ''' created.
    ''' </summary>
    Private m_intMaxTagID As Integer
    ''' <summary>
    ''' Pixel geometry of the rack sketch drawn in GroupCtrlRack_Paint.
    ''' </summary>
    Private ORIGIN_X As Single = 20
    Private ORIGIN_Y As Single = 50
    Private RACK_HEIGHT As Single = 180
    Private RACK_WIDTH As Single = 550
    ''' <summary>
    ''' Column count last painted, taken from NmRackCol; the level count below does the same for
    ''' NmRackLevel. Both defaults give a new rack 10 × 3 = 30 bins.
    ''' </summary>
    Private intdefaultRACKNOOFROW As Integer = 10
    Private intdefaultRACKNOOFLEVEL As Integer = 3
    ''' <summary>
    ''' Divisor for the sketch's vertical depth offset: 180 / 8 = 22.5 px.
    ''' </summary>
    Private m_WidthLen As Integer = 8
    ''' <summary>
    ''' Stays True unless the accept handler runs to its end.
    ''' </summary>
    Private m_blnCANCELED As Boolean = True
    ''' <summary>
    ''' Set in Shown when the rack already exists in tbLocation. While True, the column and level
    ''' handlers refuse values below the stored counts.
    ''' </summary>
    Private _disableTotalBinChanged As Boolean = False

    Public ReadOnly Property Canceled As Boolean
        Get
            Return m_blnCANCELED
        End Get
    End Property

    Public Property TableMode As String
        Get
            Return m_strTableMode
        End Get
        Set(ByVal value As String)
            m_strTableMode = value
        End Set
    End Property

    Public Property dsLocation As DataSet
        Get
            Return m_dsLocation
        End Get
        Set(ByVal value As DataSet)
            m_dsLocation = value
        End Set
    End Property
#End Region

#Region "Function"

    ''' <summary>
    ''' Returns 0 when the item limit is "Unlimited" in any letter case or a positive whole number;
    ''' otherwise it shows a message and returns -1. Examples: "unlimited" gives 0, "5" gives 0, "0"
    ''' gives -1 and "abc" gives -1.
    ''' </summary>
    Private Function txtItemLimit_TextChanged() As Integer
        If txtItemLimit.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        ElseIf txtItemLimit.Text.ToUpper <> "UNLIMITED" AndAlso (Not IsInteger(txtItemLimit.Text)) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_ACCEPT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        ElseIf IsInteger(txtItemLimit.Text) AndAlso CInt(txtItemLimit.Text) <= 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_GREATER_ZERO, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns -1 after showing a message and focusing the offending field, or 0 when every check
    ''' passes.
    ''' </summary>
    Private Function CheckValidInput() As Integer

        ' Checks that the rack code and both limits are filled in, and that the item limit is
        ' "Unlimited" or a positive whole number.
        If txtrackName.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_RACK_NAME_NOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtrackName.Focus()
            Return -1
        End If
        If Me.txtSerialNoLimit.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_SERIALNO_LIMIT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSerialNoLimit.Focus()
            Return -1
        End If
        If Me.txtItemLimit.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtItemLimit.Focus()
            Return -1
        End If
        If txtItemLimit_TextChanged() < 0 Then
            txtItemLimit.Focus()
            Return -1
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Copies each Racking property that is present and not blank into its control; a missing one
    ''' leaves the control's current value. ROW_NAME and LEVEL_NAME go through CDec, so they must
    ''' hold numbers.
    ''' </summary>
    Private Sub GetRackingOrignValue()
        If Racking IsNot Nothing Then
            If Racking.GetStringProperty(LocationTAG.TAGNAME) IsNot Nothing Then
                Me.txtrackName.Text = Racking.GetStringProperty(LocationTAG.TAGNAME)
            End If
            If Racking.GetStringProperty(LocationTAG.TOTAL_BIN) IsNot Nothing Then
                If Not (Racking.GetStringProperty(LocationTAG.TOTAL_BIN).Trim = String.Empty) Then
                    Me.txtTotalBin.Text = Racking.GetStringProperty(LocationTAG.TOTAL_BIN)
                End If
            End If
            If Racking.GetStringProperty(LocationTAG.ROW_NAME) IsNot Nothing Then
                If Not (Racking.GetStringProperty(LocationTAG.ROW_NAME).Trim = String.Empty) Then
                    Me.NmRackCol.Value = CDec(Racking.GetStringProperty(LocationTAG.ROW_NAME))
                End If
            End If
            If Racking.GetStringProperty(LocationTAG.LEVEL_NAME) IsNot Nothing Then
                If Not (Racking.GetStringProperty(LocationTAG.LEVEL_NAME).Trim = String.Empty) Then
                    Me.NmRackLevel.Value = CDec(Racking.GetStringProperty(LocationTAG.LEVEL_NAME))
                End If
            End If
            If Racking.GetStringProperty(LocationTAG.LEVEL_PREFIXSYMBOL) IsNot Nothing Then
                If Not (Racking.GetStringProperty(LocationTAG.LEVEL_PREFIXSYMBOL).Trim = String.Empty) Then
                    Me.txtPreFixLevel.Text = Racking.GetStringProperty(LocationTAG.LEVEL_PREFIXSYMBOL)
                End If
            End If
            If Racking.GetStringProperty(LocationTAG.ROW_PREFIXSYMBOL) IsNot Nothing Then
                If Not (Racking.GetStringProperty(LocationTAG.ROW_PREFIXSYMBOL).Trim = String.Empty) Then
                    Me.txtprefixCol.Text = Racking.GetStringProperty(LocationTAG.ROW_PREFIXSYMBOL)
                End If
            End If
            If Racking.GetStringProperty(LocationTAG.ITEM_LIMIT) IsNot Nothing Then
                If Not (Racking.GetStringProperty(LocationTAG.ITEM_LIMIT).Trim = String.Empty) Then
                    Me.txtItemLimit.Text = Racking.GetStringProperty(LocationTAG.ITEM_LIMIT)
                End If
            End If
            If Racking.GetStringProperty(LocationTAG.ROW_COL) IsNot Nothing Then
                If Not (Racking.GetStringProperty(LocationTAG.ROW_COL).Trim = String.Empty) Then
                    Me.txtArea.Text = Racking.GetStringProperty(LocationTAG.ROW_COL)
                End If
            End If
            If Racking.GetStringProperty(LocationTAG.HAS_SERIAL_NO_LIMIT) IsNot Nothing Then
                If Convert.ToBoolean(Racking.GetStringProperty(LocationTAG.HAS_SERIAL_NO_LIMIT)) Then
                    If Racking.GetStringProperty(LocationTAG.SERIAL_NO_LIMIT) IsNot Nothing Then
                        Me.txtSerialNoLimit.Text = Common.GetString(Racking.GetStringProperty(LocationTAG.SERIAL_NO_LIMIT))
                    Else
                        Me.txtSerialNoLimit.Text = "Unlimited"
                    End If
                Else
                    Me.txtSerialNoLimit.Text = "None"
                End If
            End If
            ' Whatever the block above set, the serial number field ends up holding
            ' SERIAL_NO_LIMIT, or "Unlimited" when that property is Nothing.
            If Racking.GetStringProperty(LocationTAG.SERIAL_NO_LIMIT) IsNot Nothing Then
                Me.txtSerialNoLimit.Text = Common.GetString(Racking.GetStringProperty(LocationTAG.SERIAL_NO_LIMIT))
            Else
                Me.txtSerialNoLimit.Text = "Unlimited"
            End If

            ' Also seeds _isOrignIgnoreDash, so labels built later in this session match the
            ' stored setting.
            If Common.GetString(Racking.GetStringProperty(LocationTAG.IGNORE_DASH)).Trim <> String.Empty Then
                Me.chkIgnoreDash.Checked = CBool(Racking.GetStringProperty(LocationTAG.IGNORE_DASH).ToString())
                _isOrignIgnoreDash = Me.chkIgnoreDash.Checked
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the controls back onto Racking: the column count goes under ROW_NAME and the level
    ''' count under LEVEL_NAME. Accept calls it last in edit mode, because updateTextLabel and
    ''' UpdateLocationCodeBaseOnLevelAndColChanged read the old values from these properties.
    ''' </summary>
    Private Sub SetRackOrignValue()
        If Racking IsNot Nothing Then
            Racking.SetStringProperty(LocationTAG.TAGNAME, Me.txtrackName.Text.Trim)
            Racking.SetStringProperty(LocationTAG.TOTAL_BIN, Me.txtTotalBin.Text.Trim)
            Racking.SetStringProperty(LocationTAG.ROW_NAME, Me.NmRackCol.Text)
            Racking.SetStringProperty(LocationTAG.LEVEL_NAME, Me.NmRackLevel.Text)
            Racking.SetStringProperty(LocationTAG.ROW_PREFIXSYMBOL, Me.txtprefixCol.Text.Trim)
            Racking.SetStringProperty(LocationTAG.LEVEL_PREFIXSYMBOL, Me.txtPreFixLevel.Text.Trim)
            Racking.SetStringProperty(LocationTAG.ITEM_LIMIT, Me.txtItemLimit.Text.Trim)
            Racking.SetStringProperty(LocationTAG.SERIAL_NO_LIMIT, Me.txtSerialNoLimit.Text.Trim)
            ' Stored as the CheckState integer: 1 when checked, 0 when not.
            If chkIgnoreDash.Checked = True Then
                Racking.SetStringProperty(LocationTAG.IGNORE_DASH, CInt(CheckState.Checked))
            Else
                Racking.SetStringProperty(LocationTAG.IGNORE_DASH, CInt(CheckState.Unchecked))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns -1 when another bin row already uses the entered rack code, and 0 otherwise.
    ''' </summary>
    Private Function EdittingRackDataCheck() As Integer
        ' When dsLocation is Nothing or has no tables, execution reaches End Function and returns
        ' the Integer default 0, so the check passes.
        If dsLocation IsNot Nothing AndAlso dsLocation.Tables.Count > 0 Then
            Dim foundRows As DataRow()

            If m_strTableMode = MODE_ADDNEW Then
                foundRows = dsLocation.Tables(0).Select("taGName = " & MakeSQLCompat(txtrackName.Text.Trim()) & "")
            Else
                ' Keeping the same code, ignoring case (for example "r1" against "R1"), is never
                ' treated as a duplicate.
                If txtrackName.Text.Trim.ToUpper = Racking.Text.Trim.ToUpper Then
                    Return 0
                End If
                foundRows = dsLocation.Tables(0).Select("taGName = " & MakeSQLCompat(txtrackName.Text.Trim()) & " and taGName <> " & MakeSQLCompat(Racking.Text.Trim()) & "")
            End If

            If foundRows.Length > 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_DUPLICATE_RACK_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            Else
                Return 0
            End If

        End If
    End Function

    ''' <summary>
    ''' Adds one bin row for every level i from cntMinRow to cntMaxRow and every column j from
    ''' cntMinCol to cntMaxCol. For example, (5, 10, 4, 1) adds levels 4 and 5 across columns 1 to
    ''' 10, which is 20 rows.
    ''' </summary>
    Private Sub RaisingAddBinsFromExisting(ByVal cntMaxRow As Integer, ByVal cntMaxCol As Integer, ByVal cntMinRow As Integer, ByVal cntMinCol As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim rowLocations As DataRow
        For i = cntMinRow To cntMaxRow
            For j = cntMinCol To cntMaxCol
                rowLocations = dsLocation.Tables(0).NewRow
                ' Numbers below 10 get a leading zero. With rack "R1", no level prefix, column
                ' prefix "A", i = 3 and j = 12, the label is "R1-03-A12", or "R103A12" when dashes
                ' are ignored.
                rowLocations("taGNameLabel") = Me.txtrackName.Text.Trim & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(i >= 10, (txtPreFixLevel.Text & i), (txtPreFixLevel.Text & "0" & i))) & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(j >= 10, (txtprefixCol.Text & j), (txtprefixCol.Text & "0" & j)))
                rowLocations("taGNameCodeLabel") = Me.txtrackName.Text.Trim & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(i >= 10, (txtPreFixLevel.Text & i), (txtPreFixLevel.Text & "0" & i))) & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(j >= 10, (txtprefixCol.Text & j), (txtprefixCol.Text & "0" & j)))
                rowLocations("isDumped") = LocationDumpedStatus.Created
                rowLocations("taGName") = Me.txtrackName.Text
                rowLocations("Location") = Me.LocationName
                rowLocations("taGLimit") = Me.txtItemLimit.Text.Trim
                rowLocations("row") = CStr(i)
                rowLocations("col") = CStr(j)
                rowLocations("taGLevelPres") = Me.txtPreFixLevel.Text.Trim
                rowLocations("taGColPres") = Me.txtprefixCol.Text.Trim
                rowLocations("taGSerialNo") = Me.txtSerialNoLimit.Text.Trim
                ' Each row takes the next ID, so with a starting maximum of 40, three rows get 41,
                ' 42 and 43.
                rowLocations("taGID") = m_intMaxTagID + 1
                rowLocations("close") = 0
                m_intMaxTagID += 1
                ' A row that breaks a table constraint is not added, but its tag ID has already
                ' been consumed.
                Try
                    dsLocation.Tables(0).Rows.Add(rowLocations)
                Catch ex As ConstraintException
                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs two independent passes over the rack's rows: one deletes whole levels from cntMaxRow
    ''' down to cntMinRow, the other whole columns from cntMaxCol down to cntMinCol. Callers pass 0
    ''' for the range they do not want, so that pass only matches level or column 0.
    ''' </summary>
    Private Sub RemoveBinsFromExisting(ByVal cntMaxRow As Integer, ByVal cntMaxCol As Integer, ByVal cntMinRow As Integer, ByVal cntMinCol As Integer)
        Dim i As Integer
        Dim rowLocations As DataRow()
        Dim j As Integer
        Dim k As Integer
        For i = cntMaxRow To cntMinRow Step -1
            j = i
            rowLocations = dsLocation.Tables(0).Select("row = " & j & " and taGName = " & MakeSQLCompat(Me.txtrackName.Text) & "")
            If rowLocations.Length > 0 Then
                For Each row As DataRow In rowLocations
                    If Not row.RowState = DataRowState.Deleted Then
                        ' DataRow.Delete removes a row added in this session outright, and marks a
                        ' loaded row as Deleted for the later save.
                        row.Delete()
                    End If
                Next
            End If
        Next
        For k = cntMaxCol To cntMinCol Step -1
            j = k
            rowLocations = dsLocation.Tables(0).Select("col = " & j & " and taGName = " & MakeSQLCompat(Me.txtrackName.Text) & "")
            If rowLocations.Length > 0 Then
                For Each row As DataRow In rowLocations
                    If Not row.RowState = DataRowState.Deleted Then
                        row.Delete()
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False when tbLocation already holds rows for this rack code whose IsDumped is not
    ''' '2', and True when the count is zero.
    ''' </summary>
    Private Function CheckExistingRackDesinger() As Boolean
        Dim cmd As New SqlClient.SqlCommand

        pDB.OpenDB()

        With cmd
            .Connection = pDB.DBConnection
            .CommandType = CommandType.Text
            .CommandText = "select count(*) from tbLocation where tagname = @tagname and IsDumped <> '2'"
            .Parameters.AddWithValue("@tagname", txtrackName.Text)
        End With

        ' A count(*) query returns exactly one row, so Read always positions on the count.
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()

        If dr.HasRows Then
            If dr.GetInt32(0) > 0 Then
                dr.Close()
                Return False
            End If
        End If

        dr.Close()
        Return True
    End Function

    ''' <summary>
    ''' Resizes the rack's bins from the stored counts (LEVEL_NAME, ROW_NAME) to the current spinner
    ''' values. It adds new levels across the old columns, new columns across the old levels, and
    ''' removes levels or columns beyond the new counts. It leaves the rows alone when neither count
    ''' changed.
    ''' </summary>
    Public Sub UpdateLocationCodeBaseOnLevelAndColChanged()

        Dim olvl As Integer
        Dim ocol As Integer
        Dim newlvl As Integer
        Dim newcol As Integer
        Dim changeRowVal As Integer
        Dim changeColVal As Integer

        olvl = CInt(Racking.GetStringProperty(LocationTAG.LEVEL_NAME))
        'orignLevel
        ocol = CInt(Racking.GetStringProperty(LocationTAG.ROW_NAME))
        'orignCol
        If olvl = CInt(Me.NmRackLevel.Value) And ocol = CInt(Me.NmRackCol.Value) Then
            Exit Sub
        End If
        newlvl = CInt(Me.NmRackLevel.Value)
        newcol = CInt(Me.NmRackCol.Value)

        changeRowVal = newlvl - olvl
        changeColVal = newcol - ocol

        ' Example: going from 3 levels × 10 columns to 5 × 8 adds levels 4 and 5 across columns 1
        ' to 10, then deletes columns 9 and 10 on every level, leaving 40 bins.
        If changeRowVal > 0 And changeColVal < 0 Then
            Me.RaisingAddBinsFromExisting(CInt(Me.NmRackLevel.Value), ocol, olvl + 1, 1)
            Me.RemoveBinsFromExisting(0, ocol, 0, CInt(Me.NmRackCol.Value) + 1)
        ElseIf changeRowVal < 0 And changeColVal > 0 Then
            Me.RaisingAddBinsFromExisting(olvl, CInt(Me.NmRackCol.Value), 1, ocol + 1)
            Me.RemoveBinsFromExisting(olvl, 0, CInt(Me.NmRackLevel.Value) + 1, 0)
        ElseIf changeRowVal = 0 And changeColVal > 0 Then
            Me.RaisingAddBinsFromExisting(olvl, CInt(Me.NmRackCol.Value), 1, ocol + 1)
        ElseIf changeRowVal = 0 And changeColVal < 0 Then
            Me.RemoveBinsFromExisting(0, ocol, 0, CInt(Me.NmRackCol.Value) + 1)
        ElseIf changeRowVal > 0 And changeColVal = 0 Then
            Me.RaisingAddBinsFromExisting(CInt(Me.NmRackLevel.Value), ocol, olvl + 1, 1)
        ElseIf changeRowVal < 0 And changeColVal = 0 Then
            Me.RemoveBinsFromExisting(olvl, 0, CInt(Me.NmRackLevel.Value) + 1, 0)
        ElseIf changeRowVal > 0 And changeColVal > 0 Then
            Me.RaisingAddBinsFromExisting(CInt(Me.NmRackLevel.Value), CInt(Me.NmRackCol.Value), olvl + 1, 1)
            Me.RaisingAddBinsFromExisting(olvl, CInt(Me.NmRackCol.Value), 1, ocol + 1)
        ElseIf changeRowVal < 0 And changeColVal < 0 Then
            Me.RemoveBinsFromExisting(olvl, 0, CInt(Me.NmRackLevel.Value) + 1, 0)
            Me.RemoveBinsFromExisting(0, ocol, 0, CInt(Me.NmRackCol.Value) + 1)
        End If
    End Sub

    ''' <summary>
    ''' When either prefix differs from the one stored on Racking, rewrites the prefix columns and
    ''' both labels of every live bin row of the rack from its row and col numbers.
    ''' </summary>
    Private Sub updateTextLabel()
        Dim orignLevelPrefixSymbol As String
        Dim orignColPrefixSymbol As String
        orignLevelPrefixSymbol = Racking.GetStringProperty(LocationTAG.LEVEL_PREFIXSYMBOL)
        orignColPrefixSymbol = Racking.GetStringProperty(LocationTAG.ROW_PREFIXSYMBOL)

        If Not orignLevelPrefixSymbol.ToString.Equals(Me.txtPreFixLevel.Text.Trim) Or Not orignColPrefixSymbol.ToString.Equals(txtprefixCol.Text.Trim) Then
            ' Selects by the current code, which matches because any rename has already moved the
            ' rows' taGName to it.
            Dim foundRows As DataRow() = dsLocation.Tables(0).Select("taGName = " & MakeSQLCompat(txtrackName.Text).Trim() & "")
            If foundRows.Length > 0 Then
                For Each row As DataRow In foundRows
                    If Not row.RowState = DataRowState.Deleted Then
                        Dim intRowVal As Integer = 0
                        Dim intColVal As Integer = 0
                        row("taGLevelPres") = txtPreFixLevel.Text.Trim
                        row("taGColPres") = txtprefixCol.Text.Trim
                        intRowVal = 0
                        intColVal = 0
                        intRowVal = Common.GetInteger(row("row"))
                        intColVal = Common.GetInteger(row("col"))
                        row("taGNameLabel") = txtrackName.Text.Trim & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(intRowVal >= 10, (txtPreFixLevel.Text & intRowVal), (txtPreFixLevel.Text & "0" & intRowVal))) & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(intColVal >= 10, (txtprefixCol.Text & intColVal), (txtprefixCol.Text & "0" & intColVal)))
                        row("taGNameCodeLabel") = txtrackName.Text.Trim & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(intRowVal >= 10, (txtPreFixLevel.Text & intRowVal), (txtPreFixLevel.Text & "0" & intRowVal))) & IIf(_isOrignIgnoreDash, "", "-").ToString & Common.GetString(IIf(intColVal >= 10, (txtprefixCol.Text & intColVal), (txtprefixCol.Text & "0" & intColVal)))
                    End If
                Next
            End If
        End If
    End Sub

#End Region

#Region "Button Click Event"

    ''' <summary>
    ''' Validates the input, then builds the rack in add mode or applies the edits in edit mode;
    ''' Canceled is cleared only when one of these paths completes.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        If CheckValidInput() < 0 Then Exit Sub
        If m_strTableMode = MODE_ADDNEW Then
            If txtrackName.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_RACK_NAME_NOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtrackName.Focus()
                Exit Sub
            End If
            ' The rack code on the canvas is set from the field before the duplicate check runs.
            Racking.Text = txtrackName.Text.Trim
            If (EdittingRackDataCheck() < 0) Then
                txtrackName.Focus()
                Exit Sub
            End If
            SetRackOrignValue()
            ' Creates the full grid, for example 3 levels × 10 columns gives 30 rows.
            Me.RaisingAddBinsFromExisting(CInt(Me.NmRackLevel.Value), CInt(Me.NmRackCol.Value), 1, 1)
        ElseIf m_strTableMode = MODE_EDITING Then
            ' The old code is kept here because Racking.Text is overwritten during the rename
            ' below, while rows are still looked up by the old code until then.
            Dim strRackingName As String = Racking.Text
            If txtrackName.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_RACK_NAME_NOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtrackName.Focus()
                Exit Sub
            End If
            If (EdittingRackDataCheck() < 0) Then
                txtrackName.Focus()
                Exit Sub
            End If
            Dim foundRows As DataRow()
            ' A changed item limit pushes both the item and serial number limits onto every row of
            ' the rack.
            If Not Racking.GetStringProperty(LocationTAG.ITEM_LIMIT) = txtItemLimit.Text Then
                foundRows = dsLocation.Tables(0).Select("taGName = " & MakeSQLCompat(strRackingName) & "")
                If foundRows.Length > 0 Then
                    For Each row As DataRow In foundRows
                        row("taGLimit") = txtItemLimit.Text
                        row("taGSerialNo") = txtSerialNoLimit.Text.Trim
                    Next
                End If
            End If
            If Not txtSerialNoLimit.Text.Trim = String.Empty Then
                If Not Common.GetString(Racking.GetStringProperty(LocationTAG.SERIAL_NO_LIMIT)).Trim = txtSerialNoLimit.Text.Trim Then
                    foundRows = dsLocation.Tables(0).Select("taGName = " & MakeSQLCompat(strRackingName) & "")
                    If foundRows.Length > 0 Then
                        For Each row As DataRow In foundRows
                            row("taGLimit") = txtItemLimit.Text
                            row("taGSerialNo") = txtSerialNoLimit.Text.Trim
                        Next
                    End If
                End If
            End If
            ' Renames the rack's rows, the canvas text box and the arrow when the code changed.
            If Not Racking Is Nothing AndAlso Not Racking.Text = txtrackName.Text Then
                foundRows = dsLocation.Tables(0).Select("taGName = " & MakeSQLCompat(strRackingName) & "")
                If foundRows.Length > 0 Then
                    For Each row As DataRow In foundRows
                        ' Only labels that start with the old rack code are renamed. Only that
                        ' leading code is swapped in the label. Example: "R1-03-A02"
                        ' renamed to R2 becomes "R2-03-A02". The code label is copied into
                        ' taGNameCodeLabelValue as it stands.
                        If row("tagNameLabel").ToString.StartsWith(strRackingName) Then
                            row("tagNameLabel") = txtrackName.Text.Trim & row("tagNameLabel").ToString.Substring(strRackingName.Length)
                            row("taGNameCodeLabelValue") = row("taGNameCodeLabel")
                            row("taGName") = txtrackName.Text
                        End If
                    Next
                End If
                Racking.Text = txtrackName.Text
                If Not RackingArrow Is Nothing Then
                    RackingArrow.Name = txtrackName.Text
                End If
            End If
            ' Order matters here: relabel first, then resize, then store the new settings, since
            ' the first two read the old values from Racking.
            updateTextLabel()
            UpdateLocationCodeBaseOnLevelAndColChanged()
            SetRackOrignValue()
        End If
        m_blnCANCELED = False
        Me.Close()
    End Sub


    ''' <summary>
    ''' Records the highest existing taGID, then fills the controls: defaults in add mode, or the
    ''' stored rack settings in edit mode.
    ''' </summary>
    Private Sub ProcessInputData()
        Dim objRowsMax As Object
        objRowsMax = dsLocation.Tables(0).Compute("max(taGId)", "")
        m_intMaxTagID = Common.GetInteger(objRowsMax)

        If m_strTableMode = MODE_ADDNEW Then
            Me.txtprefixCol.Text = "A"
            Me.txtPreFixLevel.Text = ""
            Me.NmRackCol.Value = CDec(intdefaultRACKNOOFROW.ToString)
            Me.NmRackLevel.Value = CDec(intdefaultRACKNOOFLEVEL.ToString)
            Me.txtItemLimit.Text = "1"
            ' Fills the total with 10 × 3 = 30 for the defaults.
            txtTotalBin_LostFocus()
            Me.txtSerialNoLimit.Text = "Unlimited"
            Me.txtArea.Text = Me.LocationName
        ElseIf m_strTableMode = MODE_EDITING Then
            If Not Racking Is Nothing Then
                Me.GetRackingOrignValue()
            End If
            ' Syncs the painting counts with the loaded values so the sketch shows the stored
            ' grid.
            intdefaultRACKNOOFROW = CInt(Me.NmRackCol.Text)
            intdefaultRACKNOOFLEVEL = CInt(Me.NmRackLevel.Text)
            Me.txtArea.Text = Me.LocationName
        End If

        Me.txtrackName.Focus()
        Me.txtrackName.Select()
    End Sub

    Private Sub frmLocationRackEditing_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stores the user's layout on close, whichever button closed the form.
        saveLayoutcontrolColumn(LayoutControlRacking, Me.Name, DBUser.UserID, strUserName)
    End Sub

    Private Sub XtraFrmLocationRackEditing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Common.setActiveBackColor(Me)
        Common.ApplyDefaultSkin(Me)
        ' True when a saved layout for this form and user was applied; the flag is passed to the
        ' localizer.
        Dim blnHasSavedLayout As Boolean = setupLayoutcontrolColumn(LayoutControlRacking, Me.Name, DBUser.UserID, strUserName)
        If blnHasSavedLayout = True Then
            Dim lstmp As clsChronosLocalization
            lstmp = New clsChronosLocalization(Me, True)
            lstmp.Localize()
        Else
            ' Without a saved layout, the padding setting is cleared so the padding upgrade below
            ' runs again.
            If My.Settings.UpgFrmLocationRackEditingPad Then My.Settings.UpgFrmLocationRackEditingPad = False
            Dim lstmp As clsChronosLocalization
            lstmp = New clsChronosLocalization(Me, False)
            lstmp.Localize()
        End If
        If Not My.Settings.UpgFrmLocationRackEditingPad Then
            clsUpgradePadding.UpgradePad(LayoutControlRacking, gUpgradePadding)
            My.Settings.UpgFrmLocationRackEditingPad = True
        End If
        Me.ProcessInputData()
    End Sub
#End Region

#Region "Textbox TextChanged events"


    ''' <summary>
    ''' Total bins equals columns × levels, for example 10 × 3 = 30.
    ''' </summary>
    Private Sub txtTotalBin_LostFocus()
        txtTotalBin.Text = CStr(CInt(Me.NmRackCol.Text) * CInt(Me.NmRackLevel.Text))
    End Sub


    ''' <summary>
    ''' Draws a box sketch of the rack with a red outline and black dashed lines splitting it into
    ''' the cached column and level counts.
    ''' </summary>
    Private Sub GroupCtrlRack_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupCtrlRack.Paint
        Dim penRackNO As Pen
        Dim g As Graphics = e.Graphics
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim wLine As Single
        Dim hLine As Single
        Dim pen As New Pen(Color.Red, 1)

        g.DrawRectangle(pen, ORIGIN_X, ORIGIN_Y, RACK_WIDTH, RACK_HEIGHT)
        ' The depth offset is Floor(550 / 10) = 55 px to the right and 180 / 8 = 22.5 px up, so
        ' the top back edge runs from (20, 50) to (75, 27.5).
        g.DrawLine(pen, ORIGIN_X, ORIGIN_Y, ORIGIN_X + CInt(Math.Floor(1 * RACK_WIDTH / 10)), ORIGIN_Y - 1 * RACK_HEIGHT / m_WidthLen)
        g.DrawLine(pen, ORIGIN_X + CInt(Math.Floor(1 * RACK_WIDTH / 10)), ORIGIN_Y - RACK_HEIGHT / m_WidthLen, ORIGIN_X + CInt(Math.Floor(1 * RACK_WIDTH / 10)) + RACK_WIDTH, ORIGIN_Y - 1 * RACK_HEIGHT / m_WidthLen)
        g.DrawLine(pen, ORIGIN_X + RACK_WIDTH, ORIGIN_Y, ORIGIN_X + RACK_WIDTH + CInt(Math.Floor(1 * RACK_WIDTH / 10)), ORIGIN_Y - RACK_HEIGHT / m_WidthLen)
        g.DrawLine(pen, ORIGIN_X + RACK_WIDTH, ORIGIN_Y + RACK_HEIGHT, ORIGIN_X + RACK_WIDTH + CInt(Math.Floor(1 * RACK_WIDTH / 10)), ORIGIN_Y + 7 * RACK_HEIGHT / m_WidthLen)
        g.DrawLine(pen, ORIGIN_X + RACK_WIDTH + CInt(Math.Floor(1 * RACK_WIDTH / 10)), ORIGIN_Y + 7 * RACK_HEIGHT / m_WidthLen, ORIGIN_X + RACK_WIDTH + CInt(Math.Floor(1 * RACK_WIDTH / 10)), ORIGIN_Y + 7 * RACK_HEIGHT / m_WidthLen - RACK_HEIGHT)

        Dim pens As New Pen(Color.Black, 1)
        Dim pattern As Single() = {3.0F, 3.0F, 3.0F, 3.0F}
        pens.DashPattern = pattern

        penRackNO = New Pen(Color.Black, 5)
        penRackNO.EndCap = Drawing2D.LineCap.ArrowAnchor
        g.DrawLine(penRackNO, ORIGIN_X + 10, ORIGIN_Y + RACK_HEIGHT + 30, ORIGIN_X + 30, ORIGIN_Y + RACK_HEIGHT + 10)
        ' With 10 columns the spacing is 550 / 10 = 55 px and 9 dividers are drawn; 3 levels give
        ' 180 / 3 = 60 px and 2 dividers.
        wLine = RACK_WIDTH / intdefaultRACKNOOFROW
        For i As Integer = 1 To intdefaultRACKNOOFROW - 1
            g.DrawLine(pens, ORIGIN_X + wLine * i, ORIGIN_Y + RACK_HEIGHT, ORIGIN_X + wLine * i, ORIGIN_Y)
            g.DrawLine(pens, ORIGIN_X + wLine * i, ORIGIN_Y, ORIGIN_X + CInt(Math.Floor(1 * RACK_WIDTH / 10)) + wLine * i, ORIGIN_Y - RACK_HEIGHT / m_WidthLen)
        Next

        hLine = RACK_HEIGHT / intdefaultRACKNOOFLEVEL

        For i As Integer = 1 To intdefaultRACKNOOFLEVEL - 1
            g.DrawLine(pens, ORIGIN_X, ORIGIN_Y + hLine * i, ORIGIN_X + RACK_WIDTH, ORIGIN_Y + hLine * i)
            g.DrawLine(pens, ORIGIN_X + RACK_WIDTH, ORIGIN_Y + hLine * i, ORIGIN_X + CInt(Math.Floor(1 * RACK_WIDTH / 10)) + RACK_WIDTH, ORIGIN_Y - RACK_HEIGHT / m_WidthLen + hLine * i)
        Next

        penRackNO.Dispose()
        pens.Dispose()
        pen.Dispose()
    End Sub


    ''' <summary>
    ''' In add mode it asks before abandoning the new rack; answering No keeps the dialog open.
    ''' Canceled stays True either way.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If m_strTableMode = MODE_ADDNEW Then
            Dim intChoice As System.Windows.Forms.DialogResult
            intChoice = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_REMOVE_UNDEFINED_RACK, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If intChoice = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

#End Region

    Private Sub NmRackCol_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NmRackCol.ValueChanged
        ' For a rack already in the database, a value below the stored column count is refused and
        ' the spinner is reset. The reset raises this handler again, but with a value no longer
        ' below the stored count.
        If _disableTotalBinChanged AndAlso Not Racking.GetStringProperty(LocationTAG.ROW_NAME) Is Nothing AndAlso Not Racking.GetStringProperty(LocationTAG.ROW_NAME).Trim = String.Empty AndAlso NmRackCol.Value < CDec(Racking.GetStringProperty(LocationTAG.ROW_NAME)) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_CANNOT_REDUCE_CAPACITY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            NmRackCol.Value = CDec(Racking.GetStringProperty(LocationTAG.ROW_NAME))
            Exit Sub
        End If

        ' Invalidate only queues a repaint, so the sketch is drawn after the cached count below
        ' has been updated.
        If NmRackCol.Value <> CDec(intdefaultRACKNOOFROW.ToString) Then
            GroupCtrlRack.Invalidate()
            txtTotalBin_LostFocus()
        End If
        If NmRackCol.Value > 0 And IsInteger(NmRackCol.Value.ToString) Then
            intdefaultRACKNOOFROW = CInt(NmRackCol.Text)
        End If
    End Sub

    Private Sub NmRackLevel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NmRackLevel.ValueChanged
        If _disableTotalBinChanged AndAlso Not Racking.GetStringProperty(LocationTAG.LEVEL_NAME) Is Nothing AndAlso Not Racking.GetStringProperty(LocationTAG.LEVEL_NAME).Trim = String.Empty AndAlso NmRackLevel.Value < CDec(Racking.GetStringProperty(LocationTAG.LEVEL_NAME)) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_CANNOT_REDUCE_CAPACITY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            NmRackLevel.Value = CDec(Racking.GetStringProperty(LocationTAG.LEVEL_NAME))
            Exit Sub
        End If
        If NmRackLevel.Value <> CDec(intdefaultRACKNOOFLEVEL.ToString) Then
            GroupCtrlRack.Invalidate()
            txtTotalBin_LostFocus()
        End If
        If NmRackLevel.Value > 0 And IsInteger(NmRackLevel.Value.ToString) Then
            intdefaultRACKNOOFLEVEL = CInt(NmRackLevel.Text)
        End If
    End Sub

    ''' <summary>
    ''' Shows the item limit message when the user leaves the field, but does not keep focus there.
    ''' </summary>
    Private Sub txtItemLimit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemLimit.Validated
        Call txtItemLimit_TextChanged()
    End Sub

    Private Sub XtraFrmLocationRackEditing_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The database check runs only for a rack that already has a code, which is the edit-mode
        ' case.
        If Me.txtrackName.Text.Trim <> String.Empty AndAlso CheckExistingRackDesinger() = False Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOCATION_PROP_CHANGED_ON_UNUSE_LOC, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtTotalBin.Enabled = False
            _disableTotalBinChanged = True
        End If
        ' The handler is attached after Load, so the values set by ProcessInputData do not go
        ' through the edition check.
        AddHandler Me.txtSerialNoLimit.EditValueChanging, AddressOf txtSerialNoLimit_EditValueChanging
    End Sub

    Private Sub chkIgnoreDash_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkIgnoreDash.CheckedChanged
        ' Keeps label building in step with the checkbox for the rest of the session.
        _isOrignIgnoreDash = chkIgnoreDash.Checked
    End Sub

    ''' <summary>
    ''' Cancels the edit to the serial number limit when this edition locks that feature and
    ''' ShowEditionLockMsg returns True.
    ''' </summary>
    Private Sub txtSerialNoLimit_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        If clsProductEditionLimitControl.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoSerialNoLimitAtLocation) Then
            If clsProductEditionLimitControl.ShowEditionLockMsg(LookAndFeel) Then
                e.Cancel = True
            End If
        End If
    End Sub

End Class
