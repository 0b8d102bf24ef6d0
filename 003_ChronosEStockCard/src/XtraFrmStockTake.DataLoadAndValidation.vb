' Loads stock-take rows into the grid, either as a random sample of a typed size or filtered by
' one item code, and checks the edited rows before they are saved. Each load handler resets the
' form through ClearUp and NewMode, then asks a fresh clsStockTake for a dataset. It wraps the
' first table in a DataView made by a DataViewManager, binds that view to gdStockTake and turns
' editing back on. The shared fields dsStock and DvStock hold the rows currently shown, and
' Valid_data and ConfirmData work on them. Other helpers build SQL text for location and
' sales-order lookups.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each load, and LoadData, replaces this with a new clsStockTake instead of reusing the
    ''' previous one.
    ''' </summary>
    Dim _StockTake As clsStockTake
    Dim DvStock As DataView
    Dim dsStock As DataSet
    Dim strStatus As String
    ''' <summary>
    ''' ClearUp calls Clear on this directly, so it must already hold a list before any load handler
    ''' or LoadData runs.
    ''' </summary>
    Dim arrLot As ArrayList
    ''' <summary>
    ''' Rebuilt by cboItemCode_Validated as the filter text passed to Get_Loc_Info.
    ''' </summary>
    Dim str As Text.StringBuilder
    ''' <summary>
    ''' Reset to an empty builder when the item box is emptied and when an item load starts.
    ''' </summary>
    Dim strItemCode As Text.StringBuilder

    Private Sub txtNoSample_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoSample.Validated

        ' When CheckBeforeLoad fails, nothing is cleared and the grid keeps its current rows.
        If CheckBeforeLoad() = False Then
            Exit Sub
        End If

        If txtNoSample.Text.Trim = "" Then
            Exit Sub
        End If

        ' ClearUp unbinds the grid and NewMode disables every command and grid editing. Only then
        ' is cmdSave turned back on, so the new sample can be saved.
        Me.Cursor = Cursors.WaitCursor
        ClearUp()
        NewMode()
        cmdSave.Enabled = True

        _StockTake = Nothing
        _StockTake = New clsStockTake

        ' The sample size goes in as the fifth argument with True, True as the flags. The item
        ' handler instead passes its filter as the third argument with False, True.
        dsStock = _StockTake.Get_Loc_Info(DBSetting, IntCurrentCompany, clsMessage.Transaction.StockTakeNoOfSample, "", txtNoSample.Text.Trim, True, True)

        ' With no table there is nothing to bind, so the grid stays unbound after ClearUp.
        If dsStock.Tables.Count = 0 Then

            Me.Cursor = Cursors.Default
            Exit Sub

        End If


        Dim _DvManeger As New DataViewManager(dsStock)
        DvStock = _DvManeger.CreateDataView(dsStock.Tables(0))

        gdStockTake.DataSource = DvStock

        If txtNoSample.Text.Trim <> String.Empty Then

            ' For example, asking for 10 samples when 4 rows return calls txnLimit, and 0 rows
            ' calls If_NO_DATA_FOUND. With 10 or more rows the results are simply shown. In every
            ' case the rows stay bound.
            If dsStock.Tables(0).Rows.Count = 0 Then
                Me.Cursor = Cursors.Default

                Call If_NO_DATA_FOUND()

            ElseIf dsStock.Tables(0).Rows.Count < CInt(txtNoSample.Text.Trim) Then
                Me.Cursor = Cursors.Default
                Call txnLimit()

            End If

        End If


        gvStockTake.OptionsBehavior.Editable = True


        ' Clears the other criteria so only the sample size remains filled in.
        cboLctCode.Text = ""
        cboItemCode.Text = ""
        cboRTxnNo.Text = ""

        ' Marks the loaded rows Unchanged, so only later grid edits show up as pending changes.
        dsStock.Tables(0).AcceptChanges()
        Me.Cursor = Cursors.Default


    End Sub

    Private Sub cboItemCode_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItemCode.EditValueChanged

        ' An empty or Nothing edit value drops any item-code text gathered so far.
        If cboItemCode.EditValue Is Nothing OrElse cboItemCode.EditValue.ToString.Trim = String.Empty Then

            strItemCode = Nothing
            strItemCode = New Text.StringBuilder

        End If

    End Sub

    Private Sub cboItemCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItemCode.Validated

        If CheckBeforeLoad() = False Then
            Exit Sub
        End If

        If cboItemCode.Text.Trim = String.Empty Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ClearUp()
        NewMode()
        cmdSave.Enabled = True

        _StockTake = Nothing
        _StockTake = New clsStockTake

        str = New Text.StringBuilder
        strItemCode = Nothing
        strItemCode = New Text.StringBuilder

        ' str was just created empty, so the " OR " branch never runs here and the filter is a
        ' single Item_Code clause. The code goes through FixQuote before being quoted.
        If cboItemCode.Enabled = True AndAlso cboItemCode.Text.Trim <> String.Empty Then

            If str.ToString <> String.Empty Then
                str.Append(" OR ")
            End If
            str.Append("  (Item_Code = '" & FixQuote(cboItemCode.Text.Trim) & "') ")

        End If

        dsStock = _StockTake.Get_Loc_Info(DBSetting, IntCurrentCompany, str.ToString, "", "", False, True)
        If dsStock.Tables.Count = 0 Then

            Me.Cursor = Cursors.Default
            Exit Sub

        End If


        Dim _DvManeger As New DataViewManager(dsStock)
        DvStock = _DvManeger.CreateDataView(dsStock.Tables(0))

        gdStockTake.DataSource = DvStock


        gvStockTake.OptionsBehavior.Editable = True

        ' Clears the other criteria, including the sample size. txtNoSample_Validated exits on
        ' empty text, so this blank value never starts a sample load.
        cboLctCode.Text = ""
        cboRTxnNo.Text = ""
        txtNoSample.Text = ""

        dsStock.Tables(0).AcceptChanges()
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Entering a criterion control checks its matching radio button.
    ''' </summary>
    Private Sub cboLctCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLctCode.Enter
        rbLocation.Checked = True
    End Sub

    Private Sub cboItemCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItemCode.Enter
        rbItem.Checked = True
    End Sub

    Private Sub cboRTxnNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRTxnNo.Enter
        rbTxnNo.Checked = True
        ' Entering the transaction box also blanks the status label.
        lblStatusText.Text = ""
    End Sub

    Private Sub txtNoSample_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoSample.Enter
        rbRandom.Checked = True
    End Sub

    ''' <summary>
    ''' Sets up the form: builds the grid and fills the item lookup with inventory items. It then
    ''' clears criteria and results, switches to NewMode, and defaults to location search with focus
    ''' on cboLctCode.
    ''' </summary>
    Private Sub LoadData()

        _StockTake = Nothing
        _StockTake = New clsStockTake

        InitForm()
        CreateDataGrid()

        Call clsLookupList.Get_Item_List(DBSetting, 1, IntCurrentCompany, cboItemCode, ItemType.Inventory)

        ClearDetail()
        ClearUp()
        NewMode()

        rbLocation.Checked = True
        cboLctCode.Focus()

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. The grid must have rows, and each non-blank
    ''' Act_Adj_Qty must be a non-negative number. Selected rows need an adjustment quantity, no
    ''' sampled item and location pair may appear twice, and the edition limit must allow _Count
    ''' more transactions. The first failure shows a warning and returns False.
    ''' </summary>
    Private Function Valid_data() As Boolean

        Dim _Count As Integer
        Valid_data = False

        If gdStockTake.FocusedView.RowCount = 0 Then

            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        Else
            _Count = 0

            ' Reads DvStock.Table, the underlying table, so rows hidden by the view's filter are
            ' still checked.
            For i = 0 To DvStock.Table.Rows.Count - 1

                If DvStock.Table.Rows(i).Item("Act_Adj_Qty").ToString.Trim <> String.Empty Then

                    ' For example, "-2" and "abc" fail, "3.5" passes, and a blank value skips this
                    ' check.
                    If Not IsNumeric(DvStock.Table.Rows(i).Item("Act_Adj_Qty").ToString) OrElse CDbl(DvStock.Table.Rows(i).Item("Act_Adj_Qty").ToString) < 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0061, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        gdStockTake.Focus()
                        Exit Function

                    End If

                End If

                ' Counts every row in the table, selected or not, and this total is charged
                ' against the transaction limit.
                _Count += 1

                If DvStock.Table.Rows(i)("Is_Select").ToString.Trim = String.Empty AndAlso DvStock.Table.Rows(i)("").ToString.Trim = String.Empty AndAlso DvStock.Table.Rows(i)("").ToString.Trim = String.Empty Then

                Else

                    If DvStock.Table.Rows(i)("Act_Qty").ToString.Trim = String.Empty AndAlso DvStock.Table.Rows(i)("").ToString.Trim = String.Empty Then

                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_MUST_ENTER_INFO, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Function
                    End If

                End If

                ' A selected row fails when Act_Adj_Qty is blank or negative. The warning names
                ' that row's Location_Code.
                If DvStock.Table.Rows(i)("Is_Select").ToString.Trim <> String.Empty Then

                    If DvStock.Table.Rows(i)("Act_Adj_Qty").ToString.Trim = String.Empty OrElse CDbl(DvStock.Table.Rows(i)("Act_Adj_Qty").ToString.Trim) < 0 Then
                        Me.Cursor = Cursors.Default
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_MUST_ENTER_ADJ_QTY + vbNewLine + DvStock.Table.Rows(i)("Location_Code").ToString.Trim() + "", My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Function

                    End If

                End If


            Next

            ' A second pass looks only at rows whose Sample is non-blank. Select matches every row
            ' with the same item and location, whatever its Sample value. Two or more matches
            ' raise Msg_0067 naming the location.
            For i = 0 To dsStock.Tables(0).Rows.Count - 1

                Dim strFilter As String

                If dsStock.Tables(0).Rows(i).Item("Sample").ToString.Trim <> String.Empty Then

                    strFilter = "Item_Code = '" & FixQuote(dsStock.Tables(0).Rows(i)("Item_Code").ToString()) & "'"
                    strFilter = strFilter & " AND Location_Code = '" & FixQuote(dsStock.Tables(0).Rows(i)("Location_Code").ToString().Trim()) & "'"

                    Dim FindRow() As DataRow = dsStock.Tables(0).Select(strFilter)

                    If FindRow.Length > 1 Then
                        Me.Cursor = Cursors.Default
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0067 & ": " & vbNewLine & _
                        dsStock.Tables(0).Rows(i)("Location_Code").ToString().Trim & "", My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Function

                    End If

                End If
            Next

            ' The count is refreshed from the database before the balance is read. For example, a
            ' balance of 5 with _Count 5 leaves 0, so the limit message shows and False is
            ' returned. A balance of 6 leaves 1 and returns True.
            If _Count > 0 Then
                If EditionLimit.IsTransactionLimit = True Then
                    EditionLimit.GetInitialTxnCountFromDB(DBSetting)
                    Dim RemainingTxnBalance As Integer = EditionLimit.GetTxnLimitBalance - _Count

                    If RemainingTxnBalance <= 0 Then
                        EditionLimit.ShowLimitMessage(LookAndFeel,
                                                      EditionLimit.GetTxnLimitBalance,
                                                      ProductEditionLimitControl.LimitMessageType.transaction)

                        Exit Function
                    Else
                        Return True


                    End If
                End If


            End If

            Return True

        End If

    End Function

    ''' <summary>
    ''' Passes dsStock to clsDataChecking.IsTxnDataIsCorrect. When that returns a dataset, its first
    ''' table replaces all of dsStock's tables and the grid is rebound. The result is True on every
    ''' path, and blnStatus is not read afterwards.
    ''' </summary>
    Private Function ConfirmData() As Boolean

        Dim blnRetrun As Boolean = True
        Dim ddt As DataSet = Nothing
        Dim blnStatus As Boolean = False

        ddt = clsDataChecking.IsTxnDataIsCorrect(DBSetting, "", dsStock, IntCurrentCompany, blnStatus)

        If Not ddt Is Nothing Then
            dsStock.Tables.Clear()
            ' A DataTable can belong to only one DataSet, so a copy is added rather than ddt's own
            ' table.
            Dim dt As DataTable = ddt.Tables(0).Copy
            dsStock.Tables.Add(dt)

            Dim _DvManeger As New DataViewManager(dsStock)
            DvStock = _DvManeger.CreateDataView(dsStock.Tables(0))

            gdStockTake.DataSource = DvStock
            Me.Cursor = Cursors.Default
        End If

        ' Commits any value still held in the active grid cell editor.
        gvStockTake.PostEditor()
        Return blnRetrun

    End Function

    ''' <summary>
    ''' Enables adjust, void, save and grid editing. NewMode does the reverse and also disables
    ''' label printing.
    ''' </summary>
    Private Sub EditMode()

        cmdAdjust.Enabled = True
        cmdVoid.Enabled = True
        cmdSave.Enabled = True

        gvStockTake.OptionsBehavior.Editable = True

    End Sub

    Private Sub NewMode()

        cmdAdjust.Enabled = False
        cmdVoid.Enabled = False
        cmdPrintLbl.Enabled = False
        cmdSave.Enabled = False

        gvStockTake.OptionsBehavior.Editable = False

    End Sub

    ''' <summary>
    ''' Resets the results and status only. The criteria boxes are cleared by ClearDetail.
    ''' </summary>
    Private Sub ClearUp()
        arrLot.Clear()
        strStatus = ""
        txtRemark.Text = ""
        lblStatusText.Text = ""

        gdStockTake.DataSource = Nothing
        gdStockTake.Refresh()
    End Sub

    Private Sub ClearDetail()

        cboRTxnNo.Text = ""
        cboItemCode.EditValue = Nothing
        cboItemCode.EditValue = String.Empty

        cboItemCode.Text = ""
        cboLctCode.Text = ""
        txtNoSample.Text = ""

    End Sub

    ''' <summary>
    ''' Selects distinct locations from CYCLE_COUNT_CNTRL rows of type LCT, each with a "code
    ''' (name)" display text, ordered by code. pLocShow is appended as given. A non-blank
    ''' pLocNotShow also limits the result to active locations. Rows land in table "Loc". On an
    ''' exception the error is shown and the dataset is returned as filled so far.
    ''' </summary>
    Private Function Get_Loc(ByRef pDBsetting As DBsetting, _
                              Optional ByVal pLocShow As String = "", _
                              Optional ByVal pLocNotShow As String = "") As DataSet

        Dim dst As New DataSet
        Try

            Dim dad As New SqlDataAdapter
            dad = New SqlDataAdapter

            Dim str1 As New Text.StringBuilder


            str1.Append("SELECT    distinct Loc.Loc_Code, " & vbCrLf)
            ' For example, code A1 with name Main shows as "A1 (Main)". Under SQL Server's default
            ' null concatenation, a NULL name makes the whole text NULL.
            str1.Append("Loc.Loc_Code +' ('+ Loc.Loc_Name + ')' As [Loc_Name] " & vbCrLf)
            str1.Append("FROM      CYCLE_COUNT_CNTRL  ")
            str1.Append("INNER JOIN 	Loc_MSTR Loc ON X_LCT=LOC_CODE ")
            str1.Append("LEFT JOIN ITEM_MSTR ITM ON X_ITM=ITM.ITEM_CODE ")
            str1.Append("WHERE   X_TYPE='LCT' AND X_CPY_CODE = ")
            str1.Append("")
            str1.Append("")
            str1.Append("")
            str1.Append("")
            str1.Append("")

            If pLocShow.Trim <> String.Empty Then
                str1.Append("" & pLocShow)
            End If

            If pLocNotShow.Trim <> String.Empty Then
                str1.Append(" AND Isnull(loc.Is_Active,0) = 1 " & pLocNotShow)
            End If

            str1.Append(" ORDER BY    Loc.Loc_Code" & vbCrLf)

            dad.SelectCommand = New SqlCommand
            dad.SelectCommand.Connection = pDBsetting.DBConnection
            dad.SelectCommand.CommandText = str1.ToString
            dad.Fill(dst, "Loc")

            dad.Dispose()

        Catch ex As Exception
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return dst

    End Function

    ''' <summary>
    ''' LEFT JOIN keeps control rows whose location is not found, giving them a NULL Loc_Code. The
    ''' company number is written into the join condition. Both optional fragments are appended with
    ''' no separator, so each must start with its own space and keyword.
    ''' </summary>
    Private Function Get_Loc_Info(ByRef pDBsetting As DBsetting, _
                            ByVal pCompany As Integer, _
                            Optional ByVal pLocShow As String = "", _
                            Optional ByVal pLocNotShow As String = "") As DataSet

        Dim dst As New DataSet
        Try

            Dim dad As New SqlDataAdapter
            dad = New SqlDataAdapter

            Dim str1 As New Text.StringBuilder


            str1.Append("SELECT    distinct Loc.Loc_Code, " & vbCrLf & _
                        "Loc.Loc_Code +' ('+ Loc.Loc_Name + ')' As [Loc_Name] " & vbCrLf & _
                        "FROM      CYCLE_COUNT_CNTRL LC " & _
                        "LEFT  JOIN LOC_MSTR LOC ON Loc.Loc_Code = LC.X_LCT AND LOC.LOC_CPY_CODE = ")
            str1.Append(pCompany)

            If pLocShow.Trim <> String.Empty Then
                str1.Append("" & pLocShow)
            End If

            If pLocNotShow.Trim <> String.Empty Then
                str1.Append("" & pLocNotShow)
            End If

            str1.Append(" ORDER BY    Loc.Loc_Code" & vbCrLf)

            dad.SelectCommand = New SqlCommand
            dad.SelectCommand.Connection = pDBsetting.DBConnection
            dad.SelectCommand.CommandText = str1.ToString
            dad.Fill(dst, "Loc")

            dad.Dispose()

        Catch ex As Exception
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return dst

    End Function

    ''' <summary>
    ''' Returns 1 at the first row whose Mult_Sample text is anything other than "False", including
    ''' a blank DBNull. Returns 6 when every row is "False" or the table is empty. The dataset must
    ''' have at least one table.
    ''' </summary>
    Private Function ValidateStockTakeMultipleNoSample(ByVal dstJobSoruce As DataSet) As Integer

        For i = 0 To dstJobSoruce.Tables(0).Rows.Count - 1

            If dstJobSoruce.Tables(0).Rows(i).Item("Mult_Sample").ToString() <> "False" Then
                Return 1
            End If

        Next

        Return 6

    End Function

    ''' <summary>
    ''' The status is written into the SQL as a number. The code is passed through FixQuote and wrapped in
    ''' quotes. Rows land in table "ScanSO". On error an empty dataset is returned.
    ''' </summary>
    Private Function Get_SO_Info(ByRef pDBsetting As DBsetting, ByVal pQTHCode As String, _
                                ByVal pStatus As Integer) As DataSet

        Dim dst As New DataSet
        Try

            Dim dad As New SqlDataAdapter
            dad = New SqlDataAdapter


            Dim strSQL As New System.Text.StringBuilder

            ' The inner joins drop orders with no CMT_DET line and give one row per comment line.
            ' With select *, Fill gives duplicate column names numbered suffixes.
            strSQL.Append("select * from QSO_MSTR SO " & _
                          "INNER JOIN CMT_DET CMT ON SO.QSO_CODE = CMT.CMT_CUS " & _
                          "INNER JOIN Item_mstr ITM ON ITM.ITEM_CODE = CMT.CMT_ITM " & _
                          "WHERE SO.QSO_QTH_CODE = '")
            strSQL.Append(FixQuote(pQTHCode))
            strSQL.Append("' and SO.QSO_STATUS = ")
            strSQL.Append(pStatus.ToString)
            strSQL.Append("")
            dad.SelectCommand = New SqlCommand
            dad.SelectCommand.Connection = pDBsetting.DBConnection
            dad.SelectCommand.CommandText = strSQL.ToString
            dad.Fill(dst, "ScanSO")

            dad.Dispose()

        Catch ex As Exception
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return dst

    End Function

End Class
