' Moves rows between an available list and a selected list shown in two grids, records each move,
' and writes the selected list to the database when the user accepts. The add and remove handlers
' copy rows between the first tables of mdstAvailable and mdstSelected. Each move is logged
' through AddToLayoutChanges into mobjLayoutChange, and mbChanged is set. cmdAccept_Click calls
' SaveData only when mdstSelected has pending changes. SaveData picks one of two branches by
' mstrAction and sends a lock, a transaction start, one batch of per-row statements and a commit
' over the shared gClsDBUtil connection; after a successful save the pending row states are
' accepted and the form closes.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class XtraFrmStorageAddInfoSetupScreen
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Local Variables "

    ''' <summary>
    ''' Compared in SaveData against two fixed strings to pick the statement set; any other value
    ''' makes SaveData do no database work and return 0.
    ''' </summary>
    Private mstrAction As String
    ''' <summary>
    ''' Keyed by one column of each moved row, it holds at most one LayoutChangesDataStruc per key,
    ''' the latest operation, because AddToLayoutChanges removes an existing entry before adding.
    ''' </summary>
    Private mobjLayoutChange As Hashtable
    ''' <summary>
    ''' Only Tables(0) is used; its row states decide both whether cmdAccept_Click saves and which
    ''' rows SaveData writes.
    ''' </summary>
    Private mdstSelected As DataSet
    ''' <summary>
    ''' Tables(0) is the pool that the add handler removes rows from and the remove handler imports
    ''' rows into.
    ''' </summary>
    Private mdstAvailable As DataSet
    ''' <summary>
    ''' Set to True at the end of both move handlers, whether or not a row actually moved.
    ''' </summary>
    Private mbChanged As Boolean

#End Region

    Private Sub cmdAddField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddField.Click
        Dim nDRSource As DataRow
        Dim nDRTarget As DataRow
        Dim objListForDeleting As New ArrayList

        ' When the focused handle has no data row, nothing is copied, but the renumbering below
        ' still runs.
        If GridViewAvailableField.GetDataRow(GridViewAvailableField.FocusedRowHandle) Is Nothing Then
            ' do nothing
        Else
            ' The upper bound is evaluated once, and removing the sources is deferred to the
            ' second loop, so the handles from GetSelectedRows keep pointing at the same rows
            ' while copying.
            For Irow As Integer = 0 To GridViewAvailableField.GetSelectedRows.Length - 1
                nDRSource = GridViewAvailableField.GetDataRow(GridViewAvailableField.GetSelectedRows(Irow)) ' datarow in association grid
                nDRTarget = mdstSelected.Tables(0).NewRow
                ' ItemArray copies values only, and the new row stays detached until Rows.Add, so
                ' a row rejected below never enters the selected table.
                nDRTarget.ItemArray = nDRSource.ItemArray
                ' UAT-1365:增加商品屬性的欄位時要檢查否檔案名稱重覆。
                If Not nDRSource.Item(MagicStringEnum.GetMagicString(24)).ToString.Trim = String.Empty Then
                    ' The uniqueness check runs only when the column tested above is non-empty;
                    ' rows with it blank are copied without any check.
                    If CheckRecordLabelCoExistInData(nDRSource.Item(MagicStringEnum.GetMagicString(26)).ToString.Trim, False) = True Then
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_STORAGE_LBL_NAME_MUST_UNIQUE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        nDRTarget = Nothing
                        nDRSource = Nothing
                        ' Leaving the loop here still removes the sources, renumbers and sets
                        ' mbChanged for the rows already copied in this loop.
                        Exit For
                    End If
                End If
                mdstSelected.Tables(0).Rows.Add(nDRTarget)
                ' Records the add under the row's key and replaces any earlier entry for that key,
                ' e.g. a row removed and then re-added ends with only the add entry.
                AddToLayoutChanges(MagicStringEnum.GetMagicString(35), nDRTarget)
                objListForDeleting.Add(nDRSource)
            Next

            For Irow1 As Integer = 0 To objListForDeleting.Count - 1
                ' Rows.Remove takes the row out of the collection outright instead of marking it
                ' Deleted, so the available table keeps no pending deletion.
                mdstAvailable.Tables(0).Rows.Remove(objListForDeleting.Item(Irow1))
            Next

        End If

        ' Walks the whole table, deleted rows included, and numbers by collection index, so gaps
        ' appear where deleted rows sit: rows A, B (deleted), C get 1 and 3.
        For I As Integer = 0 To mdstSelected.Tables(0).Rows.Count - 1
            ' Deleted rows are skipped because writing a field of a Deleted DataRow throws.
            If Not mdstSelected.Tables(0).Rows(I).RowState = DataRowState.Deleted Then
                mdstSelected.Tables(0).Rows(I).Item(MagicStringEnum.GetMagicString(16)) = I + 1
            End If
        Next


        ' Set even when the guard above skipped the copy.
        mbChanged = True
    End Sub

    Private Sub cmdRemoveField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveField.Click
        Dim nDRSourceRow As DataRow
        Dim nDRRemoveRow As DataRow
        Dim nDRTargetRows() As DataRow

        ' Same guard as in the add handler: with no focused data row no row moves, yet the sort
        ' and mbChanged below still apply.
        If GridViewSelectedField.GetDataRow(GridViewSelectedField.FocusedRowHandle) Is Nothing Then
            ' do nothing
        Else
            ' DataRows are captured before any change because deleting rows from the selected
            ' table shifts the grid's row handles.
            Dim objSelectedRows As New ArrayList
            For Each nHandle As Integer In GridViewSelectedField.GetSelectedRows
                objSelectedRows.Add(GridViewSelectedField.GetDataRow(nHandle))
            Next
            For nIndex As Integer = 0 To objSelectedRows.Count - 1
                ' The inner loop only searches for a non-deleted row in the selected table, and
                ' every path below leaves it after one pass, so each captured row is handled once
                ' provided such a row exists.
                For Each nDRSourceRow In mdstSelected.Tables(0).Rows
                    If Not nDRSourceRow.RowState = DataRowState.Deleted Then
                        nDRRemoveRow = CType(objSelectedRows(nIndex), DataRow)

                        ' selected record has value
                        If Not nDRRemoveRow.Item(MagicStringEnum.GetMagicString(17)).ToString = String.Empty Then
                            ' Answering No skips only this row; the outer loop goes on with the
                            ' next selected row.
                            If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_SETUPIN_REMOVE_FIELD_GOT_VALUE, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                nDRRemoveRow = Nothing
                                Exit For
                            End If
                        End If

                        ' UAT-1365:增加商品屬性的欄位時要檢查否檔案名稱重覆。
                        If Not nDRRemoveRow.Item(MagicStringEnum.GetMagicString(26)).ToString.Trim = String.Empty Then
                            ' On a duplicate the row stays in the selected list and the outer loop
                            ' continues with the next one, unlike the add handler, which stops all
                            ' copying.
                            If CheckRecordLabelCoExistInData(nDRRemoveRow.Item(MagicStringEnum.GetMagicString(34)).ToString.Trim, False) = True Then
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_STORAGE_LBL_NAME_MUST_UNIQUE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit For
                            End If
                        End If

                        ' ImportRow copies the values and row state into the available table, so
                        ' the source row can be deleted afterwards without affecting the copy.
                        mdstAvailable.Tables(0).ImportRow(nDRRemoveRow)
                        AddToLayoutChanges(MagicStringEnum.GetMagicString(36), nDRRemoveRow)
                        ' Matches every row in the selected table with this row's value in the
                        ' filter column, so all rows sharing that value are deleted, not only the
                        ' one clicked.
                        nDRTargetRows = mdstSelected.Tables(0).Select(MagicStringEnum.GetMagicString(37) + clsGeneral.ConvertDBSafeString(nDRRemoveRow.Item(MagicStringEnum.GetMagicString(18)).ToString()) + MagicStringEnum.GetMagicString(38))

                        If nDRTargetRows.Length > 0 Then
                            For Each nDRTarget As DataRow In nDRTargetRows
                                If Not nDRTarget.RowState = DataRowState.Deleted Then
                                    ' Delete on an Added row detaches it at once, while an
                                    ' Unchanged or Modified row stays as Deleted until
                                    ' AcceptChanges; SaveData writes neither.
                                    nDRTarget.Delete()
                                End If
                            Next
                        End If
                        Exit For
                    End If
                Next
            Next


        End If

        ' Re-sorting puts returned rows back in order, since ImportRow appends them at the end.
        GridViewAvailableField.Columns(MagicStringEnum.GetMagicString(39)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        mbChanged = True
    End Sub

    ''' <summary>
    ''' Both mode branches follow the same lock, begin, insert batch, then commit sequence, so a
    ''' change to one usually has to be made in the other as well. Only -1 counts as failure in
    ''' cmdAccept_Click. Falling off the end gives 0.
    ''' </summary>
    Private Function SaveData() As Integer
        ' The branch is chosen by an exact match on mstrAction; if neither string matches, the
        ' function returns 0 with no database work.
        If mstrAction = MagicStringEnum.GetMagicString(40) Then
            ' Set value on database for storage group for retail mode
            ' Start database transaction
            ' Init db transaction and db connection
            gClsDBUtil.OpenDB()

            ' Init command
            Dim nSqlCmmd As New System.Data.SqlClient.SqlCommand
            With nSqlCmmd
                ' Uses the connection that gClsDBUtil.OpenDB opened; no SqlTransaction object is
                ' attached, so begin, commit and the closing statements are all sent as command
                ' text on this connection.
                .Connection = gClsDBUtil.DBConnection
                .CommandType = CommandType.Text

                ' Lock database table
                .CommandText = MagicStringEnum.GetMagicString(41)
                .ExecuteNonQuery()

                ' Start DB transaction
                .CommandText = MagicStringEnum.GetMagicString(42) + CStr(gintCurrentLink) + MagicStringEnum.GetMagicString(43)
                .ExecuteNonQuery()

                ' Compose Database Storage group table SQL
                Dim objBuilder As New System.Text.StringBuilder
                ' Unchanged rows are written too, so the batch carries the entire current selected
                ' list, not just edits; Deleted and Detached rows are left out.
                For Each nDR As DataRow In mdstSelected.Tables(0).Rows
                    If nDR.RowState = DataRowState.Added Or nDR.RowState = DataRowState.Unchanged Or nDR.RowState = DataRowState.Modified Then
                        objBuilder.Append(MagicStringEnum.GetMagicString(44))

                        objBuilder.Append(MagicStringEnum.GetMagicString(45))
                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(46)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(47))
                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(48)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(49))
                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(50)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(51))

                        ' Set isCompulsary for retail mode
                        If CBool(nDR.Item(MagicStringEnum.GetMagicString(52))) Then
                            objBuilder.Append(1)
                        Else
                            objBuilder.Append(0)
                        End If
                        objBuilder.Append(MagicStringEnum.GetMagicString(53))

                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(54)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(55))

                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(56)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(57))
                        objBuilder.Append(gintCurrentLink)
                        objBuilder.Append(MagicStringEnum.GetMagicString(58))

                        If CBool(nDR.Item(MagicStringEnum.GetMagicString(59))) Then
                            objBuilder.Append(1)
                        Else
                            objBuilder.Append(0)
                        End If
                        objBuilder.Append(MagicStringEnum.GetMagicString(60))
                    End If
                    nDR = Nothing
                Next
                ' execute to database
                If Not objBuilder.ToString.Trim = String.Empty Then
                    .CommandText = objBuilder.ToString

                    Try
                        ' Excute to database 
                        Dim iNum As Integer
                        ' For a batch, ExecuteNonQuery returns the total rows affected by insert,
                        ' update and delete statements, and -1 when none of them reports a count;
                        ' that -1 is treated as failure.
                        iNum = .ExecuteNonQuery
                        If iNum = -1 Then  ' no insert, nothing changed
                            ' Sends a closing statement and releases the connection before
                            ' returning -1, so cmdAccept_Click keeps the form open.
                            .CommandText = MagicStringEnum.GetMagicString(61)
                            .ExecuteNonQuery()
                            .Dispose()
                            nSqlCmmd = Nothing
                            objBuilder = Nothing

                            gClsDBUtil.CloseDB()
                            Return -1
                        End If
                    Catch ex As Exception
                        ' Rollback database transaction
                        .CommandText = MagicStringEnum.GetMagicString(62)
                        ' The connection is closed only after this statement runs; the exception
                        ' text is then shown here and cmdAccept_Click shows its own save-failed
                        ' message, so the user sees two dialogs.
                        .ExecuteNonQuery()

                        .Dispose()
                        nSqlCmmd = Nothing
                        objBuilder = Nothing

                        gClsDBUtil.CloseDB()
                        XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return -1
                    End Try
                End If

                ' Commit database transaction
                .CommandText = MagicStringEnum.GetMagicString(63)
                ' Reached after a successful batch or an empty one; the function then falls
                ' through to return 0.
                .ExecuteNonQuery()

                .Dispose()
                nSqlCmmd = Nothing
                objBuilder = Nothing

                ' Releases the connection opened at the start of this branch, as the early-return
                ' paths above also do.
                gClsDBUtil.CloseDB()
            End With

        ElseIf mstrAction = MagicStringEnum.GetMagicString(64) Then
            ' Set value on database for storage group for all mode
            ' Start database transaction
            ' Init db transaction and db connection
            gClsDBUtil.OpenDB()

            ' Init command
            Dim nSqlCmmd As New System.Data.SqlClient.SqlCommand
            With nSqlCmmd
                .Connection = gClsDBUtil.DBConnection
                .CommandType = CommandType.Text

                ' Lock database table
                .CommandText = MagicStringEnum.GetMagicString(65)
                .ExecuteNonQuery()

                ' Start DB transaction
                .CommandText = MagicStringEnum.GetMagicString(66) + CStr(gintCurrentLink) + MagicStringEnum.GetMagicString(67)
                .ExecuteNonQuery()

                ' Compose Database Storage group table SQL
                Dim objBuilder As New System.Text.StringBuilder
                For Each nDR As DataRow In mdstSelected.Tables(0).Rows
                    ' Same row-state filter as the other branch: Unchanged rows are included,
                    ' Deleted ones are not.
                    If nDR.RowState = DataRowState.Added Or nDR.RowState = DataRowState.Unchanged Or nDR.RowState = DataRowState.Modified Then
                        objBuilder.Append(MagicStringEnum.GetMagicString(68))

                        objBuilder.Append(MagicStringEnum.GetMagicString(69))
                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(70)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(71))
                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(72)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(73))
                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(74)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(75))

                        ' Set isCompulsary
                        If CBool(nDR.Item(MagicStringEnum.GetMagicString(76))) Then
                            objBuilder.Append(1)
                        Else
                            objBuilder.Append(0)
                        End If
                        objBuilder.Append(MagicStringEnum.GetMagicString(77))

                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(78)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(79))

                        objBuilder.Append(clsGeneral.ConvertDBSafeString(nDR.Item(MagicStringEnum.GetMagicString(80)).ToString))
                        objBuilder.Append(MagicStringEnum.GetMagicString(81))
                        objBuilder.Append(gintCurrentLink)
                        objBuilder.Append(MagicStringEnum.GetMagicString(82))

                        If CBool(nDR.Item(MagicStringEnum.GetMagicString(83))) Then
                            objBuilder.Append(1)
                        Else
                            objBuilder.Append(0)
                        End If
                        objBuilder.Append(MagicStringEnum.GetMagicString(84))
                    End If
                    nDR = Nothing
                Next

                ' execute to database
                If Not objBuilder.ToString.Trim = String.Empty Then
                    .CommandText = objBuilder.ToString

                    Try
                        ' Excute to database 
                        Dim iNum As Integer
                        ' Same -1 rule as in the first branch: no reported row count counts as
                        ' failure.
                        iNum = .ExecuteNonQuery
                        If iNum = -1 Then  ' no insert, nothing changed
                            .CommandText = MagicStringEnum.GetMagicString(85)
                            .ExecuteNonQuery()

                            .Dispose()
                            nSqlCmmd = Nothing
                            objBuilder = Nothing

                            gClsDBUtil.CloseDB()
                            Return -1
                        End If
                    Catch ex As Exception
                        ' Rollback database transaction
                        .CommandText = MagicStringEnum.GetMagicString(86)
                        .ExecuteNonQuery()

                        .Dispose()
                        nSqlCmmd = Nothing
                        objBuilder = Nothing

                        gClsDBUtil.CloseDB()
                        XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return -1
                    End Try
                End If

                ' Commit database transaction
                .CommandText = MagicStringEnum.GetMagicString(87)
                .ExecuteNonQuery()

                .Dispose()
                nSqlCmmd = Nothing
                objBuilder = Nothing

                gClsDBUtil.CloseDB()
            End With
        End If
    End Function

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAccept.Click
        ' Perform database update
        If mdstSelected.HasChanges Then
            ' Saving depends on pending row states, not on mbChanged, so moves that cancel out,
            ' such as adding a row and removing it again before accepting, close without a
            ' database call.
            If SaveData() = -1 Then
                ' Error occurs during database update
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_FAILED, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Returning here leaves the pending changes in place so the user can press Accept
                ' again.
                Return
            End If
        End If

        ' AcceptChanges drops Deleted rows and marks the rest Unchanged so the dataset matches
        ' what was written; it also runs when nothing needed saving.
        mdstSelected.AcceptChanges()
        Close()
    End Sub

    ''' <summary>
    ''' Builds one LayoutChangesDataStruc from four columns of the row plus the operation string and
    ''' stores it under the row's key column.
    ''' </summary>
    Private Sub AddToLayoutChanges(ByVal strOperation As String, ByVal ndr As DataRow)
        Dim strKey As String
        Dim objLayoutChanged As LayoutChangesDataStruc
        strKey = ndr.Item(MagicStringEnum.GetMagicString(88)).ToString

        If Not mobjLayoutChange Is Nothing Then
            ' Removing first is needed because Hashtable.Add throws on an existing key; the result
            ' is that the last operation wins for each key.
            If mobjLayoutChange.ContainsKey(strKey) Then
                mobjLayoutChange.Remove(strKey)
            End If
        End If

        objLayoutChanged = New LayoutChangesDataStruc
        objLayoutChanged.strFieldDataTypes = ndr.Item(MagicStringEnum.GetMagicString(89)).ToString
        objLayoutChanged.strFieldName = ndr.Item(MagicStringEnum.GetMagicString(90)).ToString
        objLayoutChanged.strLabelName = ndr.Item(MagicStringEnum.GetMagicString(91)).ToString
        ' The flag column must hold a value that CBool can convert.
        objLayoutChanged.bCompulsary = CBool(ndr.Item(MagicStringEnum.GetMagicString(92)))
        objLayoutChanged.strOperation = strOperation
        mobjLayoutChange.Add(strKey, objLayoutChanged)

        objLayoutChanged = Nothing

    End Sub

    ''' <summary>
    ''' Adds two whole-row format conditions to the given view: pink when the first flag column
    ''' equals True, white when the second equals False.
    ''' </summary>
    Private Sub SetAlert(ByRef pGridColView As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim objFormatConditionUOMWithName As DevExpress.XtraGrid.StyleFormatCondition

        ' row value is true 
        objFormatConditionUOMWithName = New DevExpress.XtraGrid.StyleFormatCondition(DevExpress.XtraGrid.FormatConditionEnum.Equal, pGridColView.Columns(MagicStringEnum.GetMagicString(93)), Nothing, True)
        objFormatConditionUOMWithName.ApplyToRow = True
        objFormatConditionUOMWithName.Appearance.BackColor = Color.Pink
        pGridColView.FormatConditions.Add(objFormatConditionUOMWithName)
        objFormatConditionUOMWithName = Nothing

        objFormatConditionUOMWithName = New DevExpress.XtraGrid.StyleFormatCondition(DevExpress.XtraGrid.FormatConditionEnum.Equal, pGridColView.Columns(MagicStringEnum.GetMagicString(94)), Nothing, False)
        objFormatConditionUOMWithName.ApplyToRow = True
        objFormatConditionUOMWithName.Appearance.BackColor = Color.White
        pGridColView.FormatConditions.Add(objFormatConditionUOMWithName)
        objFormatConditionUOMWithName = Nothing
    End Sub


End Class
