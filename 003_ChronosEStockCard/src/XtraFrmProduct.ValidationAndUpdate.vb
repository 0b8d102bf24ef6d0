' Validates a product form and writes its header row and unit-of-measure default into the form's
' item dataset, and opens a dialog for editing the rows linked to the current item code in two
' related lists. A save is expected to run ValidateItems first, which returns -1 on the first
' failed check after hinting at the offending control, and then UpdateUOMMatrixTable.
' UpdateUOMMatrixTable takes the default unit from the matrix the validation checked, then lets
' UpdateRowRecord overlay values looked up by the row's ID. The mode in _TransType picks which
' duplicate checks run, and the mode passed to UpdateUOMMatrixTable picks whether a row is added,
' edited in place or copied.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode code compared against "I", "M", "E" and "C"; it decides which duplicate checks
    ''' ValidateItems runs.
    ''' </summary>
    Private _TransType As String
    ''' <summary>
    ''' Holds the "tbItemBorrows" table that UpdateUOMMatrixTable adds rows to or reloads rows into.
    ''' </summary>
    Private _Ds As DataSet
    ''' <summary>
    ''' Row sets handed to the mapping dialog; each row's fc_ItemID feeds the dialog's filter.
    ''' </summary>
    Private _DsAlt, _DsLose As DataSet
    ''' <summary>
    ''' Row loaded for editing; its fc_ItemCode tells whether the code was changed, and the "E" and
    ''' "C" saves write into it.
    ''' </summary>
    Private _fRowItems As DataRow
    ''' <summary>The checks read the unit matrix the grid fills and the save reads (DsUOMMatrix).</summary>
    Private ReadOnly Property _DsUOMMatrix As DataSet
        Get
            Return DsUOMMatrix
        End Get
    End Property

#Region "Validation Function"

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, so the user sees one hint at a
    ''' time; 0 means every check passed.
    ''' </summary>
    Private Function ValidateItems() As Integer

        ' In modes "I" and "M" the item code is always checked for duplicates, because no stored
        ' row exists yet to compare against.
        If _TransType = "I" Or _TransType = "M" Then
            If txtItemCode.Text.Trim = String.Empty Then
                ToolTipItem.ShowHint(Msg_MND_ITEMCODE, My.Resources.Msg_Title_ERR, txtItemCode, 12)
                Return -1
            End If

            If IsItemCodeDuplicate(dbconfig, txtItemCode.Text, USERID) Then
                ToolTipItem.ShowHint(Msg_PROD_ITEMCODE_DUPLICATE, My.Resources.Msg_Title_ERR, txtItemCode, 12)
                Return -1
            End If

            If IsItemEpcDuplicated(txtItemEpc.Text, txtItemCode.Text) = True Then
                ToolTipItem.ShowHint(Msg_xtraFrmProduct_Epc_Duplicate, My.Resources.Msg_Title_ERR, txtItemEpc, 12)
                Return -1
            End If
        Else

            ' In modes "E" and "C" only the EPC is checked before the code; other modes skip the
            ' EPC check.
            If _TransType = "E" Or _TransType = "C" Then
                If IsItemEpcDuplicated(txtItemEpc.Text, txtItemCode.Text) = True Then
                    ToolTipItem.ShowHint(Msg_xtraFrmProduct_Epc_Duplicate, My.Resources.Msg_Title_ERR, txtItemEpc, 12)
                    Return -1
                End If
            End If

            If txtItemCode.Text.Trim = String.Empty Then
                ToolTipItem.ShowHint(Msg_MND_ITEMCODE, My.Resources.Msg_Title_ERR, txtItemCode, 12)
                Return -1
            End If

            ' The duplicate lookup runs only when the code differs from the loaded row, so saving
            ' an item under its own code does not count as a duplicate.
            If Not _fRowItems Is Nothing Then
                If _fRowItems.Item("fc_ItemCode").ToString.Trim <> txtItemCode.Text.Trim Then
                    If IsItemCodeDuplicate(dbconfig, txtItemCode.Text, USERID) Then
                        ToolTipItem.ShowHint(Msg_PROD_ITEMCODE_DUPLICATE, My.Resources.Msg_Title_ERR, txtItemCode, 12)
                        Return -1
                    End If
                End If
            End If

        End If

        If cmbItemType.EditValue Is Nothing OrElse cmbItemType.Text.Trim = String.Empty Then
            ToolTipItem.ShowHint(Msg_MND_TYPE, My.Resources.Msg_Title_ERR, cmbItemType, 12)
            Return -1
        End If

        If txtLeadTime.Text.Trim.Length <> 0 Then
            ' Reading as Long lets a value beyond the Integer range be caught, e.g. "3000000000"
            ' is above 2147483647 and is rejected with "maximum 2147483647." appended to the hint.
            If CLng(txtLeadTime.Text.Trim) > Integer.MaxValue Then
                ToolTipItem.ShowHint(Msg_ITEM_DISPLAY_LEADTIME & " maximum " & Integer.MaxValue & ".", My.Resources.Msg_Title_ERR, txtLeadTime, 12)
                Return -1
            End If
        End If

        If txtShelfLife.Text.Trim.Length <> 0 Then
            If CLng(txtShelfLife.Text.Trim) > Integer.MaxValue Then
                ToolTipItem.ShowHint(Msg_ITEM_DISPLAY_SHELFLIFE & " maximum " & Integer.MaxValue & ".", My.Resources.Msg_Title_ERR, txtShelfLife, 12)
                Return -1
            End If
        End If

        ' Reorder level must be above zero, while minimum and maximum below may be zero.
        If txtReorderlvl.Text.Trim <> String.Empty Then
            If CType(txtReorderlvl.Text, Integer) <= 0 Then
                ToolTipItem.ShowHint(Msg_ITEM_DISPLAY_REORDERLEVEL, My.Resources.Msg_Title_ERR, txtReorderlvl, 12)
                Return -1
            End If
        End If
        If txtMinLevel.Text.Trim <> String.Empty Then
            If CType(txtMinLevel.Text, Integer) < 0 Then
                ToolTipItem.ShowHint(Msg_ITEM_DISPLAY_MINLEVEL, My.Resources.Msg_Title_ERR, txtMinLevel, 12)
                Return -1
            End If
        End If
        If txtMaxLevel.Text.Trim <> String.Empty Then
            If CType(txtMaxLevel.Text, Integer) < 0 Then
                ToolTipItem.ShowHint(Msg_ITEM_DISPLAY_MAXLEVEL, My.Resources.Msg_Title_ERR, txtMaxLevel, 12)
                Return -1
            End If

        End If

        ' Reorder level may not fall below the minimum, e.g. reorder 5 with minimum 10 is
        ' rejected; an empty field skips the comparison.
        If txtReorderlvl.Text.Trim <> String.Empty AndAlso txtMinLevel.Text.Trim <> String.Empty Then
            If CType(txtReorderlvl.Text.Trim, Double) < CType(txtMinLevel.Text.Trim, Double) Then
                ToolTipItem.ShowHint(Msg_Reorderlvl_greater_than_MinLevel, My.Resources.Msg_Title_ERR, txtReorderlvl, 12)
                Return -1
            End If
        End If

        ' Reorder level may not exceed the maximum, e.g. reorder 20 with maximum 15 fails, and the
        ' hint points at the maximum field.
        If txtReorderlvl.Text.Trim <> String.Empty AndAlso txtMaxLevel.Text.Trim <> String.Empty Then
            If CType(txtReorderlvl.Text.Trim, Double) > CType(txtMaxLevel.Text.Trim, Double) Then
                ToolTipItem.ShowHint(Msg_Reorderlvl_less_than_MaxLevel, My.Resources.Msg_Title_ERR, txtMaxLevel, 12)
                Return -1
            End If
        End If

        ' Rows.Count also counts rows marked deleted, so a matrix holding only deleted rows gets
        ' past this check and fails at the default check below.
        If _DsUOMMatrix.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_CNT_BLANK, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If

        Dim foundRows() As DataRow
        ' Select with a filter returns only current rows, so deleted units are not counted;
        ' exactly one remaining row must be flagged default.
        foundRows = _DsUOMMatrix.Tables(0).Select("fc_DefUOM=1")

        If foundRows.Length > 1 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_ONLY_1_DEFAULT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If

        If foundRows.Length = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_ASSIGN_DEFAULT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If

        ' Validation for all empty row. 
        If ValidateUomRecord() < 0 Then Return -1

        Return 0

    End Function

    ''' <summary>
    ''' Wraps the shared lookup, passing the item code along with the EPC.
    ''' </summary>
    Private Function IsItemEpcDuplicated(ByVal preEpc As String, Optional ByVal itemCode As String = Nothing) As Boolean

        If Common.IsItemEpcDuplicated(dbconfig, preEpc, USERID, itemCode) = True Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Scans every column of every non-deleted unit row and stops at the first empty value,
    ''' returning -1 after focusing and marking that cell's column in the grid.
    ''' </summary>
    Private Function ValidateUomRecord() As Integer
        Dim i As Integer = 0
        Dim colName As DataColumn
        Dim rowHandle As Integer = 0

        For i = 0 To _DsUOMMatrix.Tables(0).Rows.Count - 1
            If _DsUOMMatrix.Tables(0).Rows(i).RowState <> DataRowState.Deleted Then
                '-- reject all field cannot be empty ---
                For Each colName In _DsUOMMatrix.Tables(0).Columns

                    If _DsUOMMatrix.Tables(0).Rows(i)(colName) Is Nothing OrElse _DsUOMMatrix.Tables(0).Rows(i)(colName).ToString = String.Empty Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        GridViewUOMMatrix.FocusedRowHandle = rowHandle
                        GridViewUOMMatrix.SetColumnError(GridViewUOMMatrix.Columns(colName.ColumnName), Msg_COM_NOT_ALLOWED_EMPTY, ErrorType.Default)
                        Return -1
                    End If
                Next
                ' rowHandle counts only non-deleted rows, so it is the row's position among rows
                ' still present rather than its index in the table.
                rowHandle += 1
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The save path picked by tranType: "I"/"M" add a fresh row, "E" rewrites _fRowItems and
    ''' reloads it, "C" copies _fRowItems into a new row under a new ID.
    ''' </summary>
    Private Sub UpdateUOMMatrixTable(ByVal tranType As String)
        Select Case tranType
            Case "I", "M"
                Dim NewRow As DataRow
                Dim itemDetailsRecRow As DataRow
                itemDetailsRecRow = Nothing
                NewRow = _Ds.Tables("tbItemBorrows").NewRow

                ' Item detail  
                NewRow("fn_ItemBorrowsID") = GetIDValue(dbconfig, "tbItemBorrows", txtItemCode.Text.Trim, USERID)
                NewRow("fn_ItemID") = txtItemCode.Text

                NewRow("fc_ItemDesc") = txtItemdesc.Text
                NewRow("fn_ItemCategoryID") = cmbItemCategory.EditValue.ToString
                NewRow("fn_ItemGroupID") = cmbItemGroup.EditValue.ToString
                NewRow("fc_Spec") = txtItemSpec.Text.Trim
                NewRow("fc_EpcCode") = txtItemEpc.Text.Trim

                ' The first non-deleted matrix row flagged default supplies fn_DefUOM;
                ' ValidateItems has already required exactly one such row.
                For Each itemDetailsRecRow In _DsUOMMatrix.Tables(0).Rows
                    If itemDetailsRecRow.RowState <> DataRowState.Deleted Then
                        If itemDetailsRecRow("fc_DefUOM") Then
                            NewRow("fn_DefUOM") = itemDetailsRecRow("fn_UOMID").ToString
                            Exit For
                        End If
                    End If
                Next

                ' Looked-up values are copied over the row after the form fields are set, so where
                ' a column name matches, the looked-up value replaces the form's.
                UpdateRowRecord(CInt(NewRow("fn_ItemBorrowsID").ToString), NewRow)
                _Ds.Tables("tbItemBorrows").Rows.Add(NewRow)
                ' AcceptChanges on the whole dataset marks the added row, and any other pending
                ' change in _Ds, as unchanged.
                _Ds.AcceptChanges()

            Case "E"
                If _Ds Is Nothing OrElse Not _Ds.Tables.Contains("tbItemBorrows") Then
                    Exit Sub
                End If

                ' Item detail  
                _fRowItems("fn_ItemID") = txtItemCode.Text
                _fRowItems("fc_ItemDesc") = txtItemdesc.Text
                _fRowItems("fn_ItemCategoryID") = cmbItemCategory.EditValue.ToString
                _fRowItems("fn_ItemGroupID") = cmbItemGroup.EditValue.ToString
                _fRowItems("fc_Spec") = txtItemSpec.Text.Trim
                _fRowItems("fc_EpcCode") = txtItemEpc.Text.Trim

                Dim itemDetailsRecRow As DataRow
                For Each itemDetailsRecRow In _DsUOMMatrix.Tables(0).Rows
                    If itemDetailsRecRow.RowState <> DataRowState.Deleted Then
                        If itemDetailsRecRow("fc_DefUOM") Then
                            _fRowItems("fn_DefUOM") = itemDetailsRecRow("fn_UOMID").ToString
                            Exit For
                        End If
                    End If
                Next
                UpdateRowRecord(CInt(_fRowItems("fn_ItemBorrowsID").ToString), _fRowItems)
                ' LoadDataRow with OverwriteChanges updates the row whose primary key matches the
                ' item array, or adds one if none matches, and leaves it marked unchanged.
                _Ds.Tables("tbItemBorrows").LoadDataRow(_fRowItems.ItemArray, LoadOption.OverwriteChanges)

            Case "C"

                If Not _Ds.Tables.Contains("tbItemBorrows") Then
                    Exit Sub
                End If

                ' Item detail  
                _fRowItems("fn_ItemID") = txtItemCode.Text
                _fRowItems("fc_ItemDesc") = txtItemdesc.Text
                _fRowItems("fn_ItemCategoryID") = cmbItemCategory.EditValue.ToString
                _fRowItems("fn_ItemGroupID") = cmbItemGroup.EditValue.ToString
                _fRowItems("fc_Spec") = txtItemSpec.Text.Trim
                _fRowItems("fc_EpcCode") = txtItemEpc.Text.Trim

                Dim itemDetailsRecRow As DataRow
                For Each itemDetailsRecRow In _DsUOMMatrix.Tables(0).Rows
                    If itemDetailsRecRow.RowState <> DataRowState.Deleted Then
                        If itemDetailsRecRow("fc_DefUOM") Then
                            _fRowItems("fn_DefUOM") = itemDetailsRecRow("fn_UOMID").ToString
                            Exit For
                        End If
                    End If
                Next

                ' _fRowItems is itself overwritten above, then its values are copied into a new
                ' row that gets a fresh ID; unlike the "I"/"M" path, no AcceptChanges follows, so
                ' the row stays marked added.
                Dim NewRow As DataRow
                NewRow = _Ds.Tables("tbItemBorrows").NewRow

                NewRow.ItemArray = _fRowItems.ItemArray
                NewRow("fn_ItemBorrowsID") = GetIDValue(dbconfig, "tbItemBorrows", txtItemCode.Text.Trim, USERID)

                UpdateRowRecord(CInt(NewRow("fn_ItemBorrowsID").ToString), NewRow)
                _Ds.Tables("tbItemBorrows").Rows.Add(NewRow)

        End Select
    End Sub

    ''' <summary>
    ''' Copies columns from the first table of the detail lookup for id into row, skipping tmstamp
    ''' and fn_Status and any column row's table lacks; if the lookup holds several non-deleted
    ''' rows, the last one's values remain.
    ''' </summary>
    Protected Sub UpdateRowRecord(ByVal id As Integer, ByRef row As DataRow)
        If id = -1 Then Exit Sub       ' for add only.
        If row Is Nothing Then Exit Sub

        Dim detailSet As DataSet = Nothing
        Dim detailColumn As DataColumn
        Dim detailRow As DataRow

        detailSet = LookupItemDetail(dbconfig, id)
        If detailSet Is Nothing OrElse detailSet.Tables.Count = 0 Then
            Exit Sub
        End If

        For Each detailRow In detailSet.Tables(0).Rows
            If detailRow.RowState <> DataRowState.Deleted Then
                For Each detailColumn In detailSet.Tables(0).Columns
                    If detailColumn.ColumnName <> "tmstamp" And detailColumn.ColumnName <> "fn_Status" Then
                        If row.Table.Columns.Contains(detailColumn.ColumnName) Then
                            row.Item(detailColumn.ColumnName) = detailRow.Item(detailColumn.ColumnName)
                        End If
                    End If
                Next
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Opens the add/remove dialog over _DsAlt, showing "tbItemAltMap" and mapping chosen rows to
    ''' the trimmed item code; nothing happens when _DsAlt is Nothing.
    ''' </summary>
    Private Sub cmdEditPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditPacking.Click
        If _DsAlt IsNot Nothing Then
            If Me.txtItemCode.Text.Trim = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_ITEM_CANNOT_PROCEED_WITHOUT_ITEMCODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' generate condition before add new record
            Dim condition As String = String.Empty
            Dim idx As Integer = 0

            ' Builds an OR filter of the codes already linked, e.g. rows "A" and "B" give "
            ' fc_ItemCode = 'A' OR fc_ItemCode = 'B'"; with no rows the condition stays empty.
            If _DsAlt.Tables(0).Rows.Count > 0 Then
                For idx = 0 To _DsAlt.Tables(0).Rows.Count - 1
                    If idx <> 0 Then condition = condition & " OR"
                    condition = condition & " fc_ItemCode = '" & GetQuote(_DsAlt.Tables(0).Rows(idx)("fc_ItemID").ToString) & "'"
                Next
            End If

            ' Pending changes are accepted before the dialog opens, so any changes left pending
            ' afterwards are the ones made in the dialog.
            If _DsAlt IsNot Nothing Then _DsAlt.AcceptChanges()

            Dim frmAddRemoveList As XtraFrmAddRemoveList = New XtraFrmAddRemoveList()

            frmAddRemoveList.OriginallDs = _DsAlt
            frmAddRemoveList.ShowTable = "tbItemAltMap"
            frmAddRemoveList.Condition = condition
            ' The trimmed item code is the value rows are mapped to.
            frmAddRemoveList.ValuetoMap = Me.txtItemCode.Text.Trim
            frmAddRemoveList.StartPosition = FormStartPosition.CenterScreen
            frmAddRemoveList.ShowDialog()

            condition = Nothing
            frmAddRemoveList.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the packing button but over _DsLose, showing "tbLoose"; the filter again lists
    ''' each row's fc_ItemID.
    ''' </summary>
    Private Sub RelationMapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditAlt.Click

        If _DsLose IsNot Nothing Then

            If Me.txtItemCode.Text.Trim = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_ITEM_CANNOT_PROCEED_WITHOUT_ITEMCODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' generate condition before add new record
            Dim condition As String = String.Empty
            Dim idx As Integer = 0

            If _DsLose.Tables(0).Rows.Count > 0 Then
                For idx = 0 To _DsLose.Tables(0).Rows.Count - 1
                    If idx <> 0 Then condition = condition & " OR"
                    condition = condition & " fc_ItemCode = '" & GetQuote(_DsLose.Tables(0).Rows(idx)("fc_ItemID").ToString) & "'"
                Next
            End If

            ' Committing first means only the dialog's edits remain pending in _DsLose once it
            ' closes.
            If _DsLose IsNot Nothing Then _DsLose.AcceptChanges()

            Dim frmAddRemoveList As XtraFrmAddRemoveList = New XtraFrmAddRemoveList()

            frmAddRemoveList.OriginallDs = _DsLose
            frmAddRemoveList.Condition = condition
            frmAddRemoveList.ShowTable = "tbLoose"
            frmAddRemoveList.ValuetoMap = Me.txtItemCode.Text.Trim
            frmAddRemoveList.StartPosition = FormStartPosition.CenterScreen
            frmAddRemoveList.ShowDialog()
            frmAddRemoveList.Dispose()
        End If

    End Sub

End Class
