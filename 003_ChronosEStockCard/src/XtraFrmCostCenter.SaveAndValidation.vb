' Validates the cost-center editor's fields, saves them to the database, and keeps the caller's
' in-memory table in step afterwards. A save click first rewrites the "K_REPORT" customization
' info. It then runs InputValidation, which asks DuplicateCodeCheck and DuplicateDescCheck whether
' the trimmed code or description is already used in the current company. On success the record is
' added or updated through clsCostCenter, UpdateDataTableAfterSave copies the change into
' OriginalDs, and the form closes. The shared form state TableMode ("Add", "Edit" or "Duplicate"),
' TableName, FocusedRow and OriginalDs decides the branch taken at each step.
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.clsCustomizationsOp
Partial Public Class XtraFrmCostCenter
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Final 1.2.01 Custom Report Implementations"

    Private Sub sbCustomization_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        ' Set the Tag Property to form name
        LayoutControlCostCenter.Tag = Me.Name
        ' "K_REPORT" is the same key that cmdSave_Click uses to delete, rebuild and reinsert
        ' customization info, so both work on one customization set.
        LoadCustomizationAddButton(LayoutControlCostCenter, sbCustomization, "K_REPORT")
    End Sub

#End Region

    ''' <summary>
    ''' Returns -1 when a row in the current company already has this trimmed description, and 0
    ''' otherwise. When TableName is not _CostCenter, it returns 0 without querying.
    ''' </summary>
    Private Function DuplicateDescCheck() As Integer
        If TableName = _CostCenter Then
            Dim dtSet As DataSet = New DataSet
            Dim dtAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
            dtAdapter.SelectCommand = New SqlClient.SqlCommand
            ' The shared connection is opened here and closed on both result branches below,
            ' before the function returns.
            gn_Connection2DB.OpenDB()
            dtAdapter.SelectCommand.Connection = gn_Connection2DB.DBConnection
            dtAdapter.SelectCommand.CommandType = CommandType.Text
            ' Only table and column names are concatenated into the text; the description and
            ' company go in as parameters, so quotes in the description are compared as ordinary
            ' characters.
            dtAdapter.SelectCommand.CommandText = "SELECT * FROM " & Tbl_COSTCENTER_Name & " " & _
                                                    "WHERE " & Tbl_COSTCENTER_Col_Department & " = @Department " & _
                                                    "AND " & Tbl_COSTCENTER_Col_CompanyID & " = @CompanyID"
            dtAdapter.SelectCommand.Parameters.AddWithValue("@Department", txtDesc.Text.Trim)
            dtAdapter.SelectCommand.Parameters.AddWithValue("@CompanyID", gn_CompanyID)
            dtAdapter.Fill(dtSet)
            ' Any matching row counts, and its contents are not read. For example, if company 3
            ' already has "Sales", then txtDesc " Sales " is trimmed to "Sales", matches, and the
            ' function returns -1.
            If (dtSet.Tables(0).Rows.Count > 0) Then ' if count > 0 means duplicated record
                dtAdapter.Dispose()
                gn_Connection2DB.CloseDB()
                Return -1
            Else ' else means no duplicated record
                dtAdapter.Dispose()
                gn_Connection2DB.CloseDB()
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns -1 when a row in the current company already has the trimmed code, and 0 otherwise.
    ''' It opens the shared connection before building the query and closes it on both result
    ''' branches.
    ''' </summary>
    Private Function DuplicateCodeCheck() As Integer
        Dim dtSet As DataSet = New DataSet
        Dim dtAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        dtAdapter.SelectCommand = New SqlClient.SqlCommand
        gn_Connection2DB.OpenDB()
        dtAdapter.SelectCommand.Connection = gn_Connection2DB.DBConnection
        dtAdapter.SelectCommand.CommandType = CommandType.Text

        If TableName = _CostCenter Then
            dtAdapter.SelectCommand.CommandText = "SELECT * FROM " & Tbl_COSTCENTER_Name & " " & _
                                                  "WHERE " & Tbl_COSTCENTER_Col_CostCenterCode & " = @CostCenterCode " & _
                                                  "AND " & Tbl_COSTCENTER_Col_CompanyID & " = @CompanyID"
            ' The code is trimmed the same way it is saved, so " CC01 " is looked up as "CC01".
            dtAdapter.SelectCommand.Parameters.AddWithValue("@CostCenterCode", txtCode.Text.Trim)
            dtAdapter.SelectCommand.Parameters.AddWithValue("@CompanyID", gn_CompanyID)
        End If
        dtAdapter.Fill(dtSet)

        If (dtSet.Tables(0).Rows.Count > 0) Then ' if count > 0 means duplicated record
            dtAdapter.Dispose()
            gn_Connection2DB.CloseDB()
            Return -1
        Else ' else means no duplicated record
            dtAdapter.Dispose()
            gn_Connection2DB.CloseDB()
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Checks run in this order: empty code, duplicate code, empty description, duplicate
    ''' description, non-numeric cost. The first failure shows a hint on the offending editor and
    ''' returns -1. 0 means all checks passed.
    ''' </summary>
    Private Function InputValidation() As Integer
        ' Whitespace-only text counts as empty because the value is trimmed before the comparison.
        If txtCode.Text.Trim = String.Empty Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_CODE_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.Default)
            Return -1
        End If

        ' check code duplicate
        If TableMode = "Add" Or TableMode = "Duplicate" Then
            ' A record in Add or Duplicate mode is new, so its code is always checked against the
            ' database.
            If DuplicateCodeCheck() = -1 Then
                ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.Default)
                Return -1
            End If
        End If

        If txtDesc.Text.Trim = String.Empty Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DESC_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtDesc, DevExpress.Utils.ToolTipLocation.Default)
            Return -1
        End If

        ' This check follows the empty-description check, so blank text is never sent to the
        ' query.
        If TableMode = "Add" Or TableMode = "Duplicate" Then
            If DuplicateDescCheck() = -1 Then
                ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_DESC, My.Resources.Msg_Title_ERR, txtDesc, DevExpress.Utils.ToolTipLocation.Default)
                Return -1
            End If
        End If

        ' Check duplicate only when the code or description have been modified
        If TableMode = "Edit" Or TableMode = "Duplicate" Then
            ' Here only values that differ from the loaded row are queried, so a record saved
            ' under its own unchanged code does not match itself. For example, loaded "CC01" and
            ' typed "CC01 " compare equal after trimming and skip the query, while "CC02" is
            ' checked.
            If Not FocusedRow Is Nothing Then
                If FocusedRow.Item(Tbl_COSTCENTER_Col_CostCenterCode).ToString <> txtCode.Text.Trim Then
                    ' check if the code has been modified and duplicate or not
                    If txtCode.Text.Trim <> String.Empty Then
                        If DuplicateCodeCheck() = -1 Then
                            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.Default)
                            Return -1
                        End If
                    End If
                End If

                If FocusedRow.Item(Tbl_COSTCENTER_Col_Department).ToString <> txtDesc.Text.Trim Then
                    ' check if the name has been modified and duplicate or not
                    If txtDesc.Text.Trim <> String.Empty Then
                        If DuplicateDescCheck() = -1 Then
                            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_DESC, My.Resources.Msg_Title_ERR, txtDesc, DevExpress.Utils.ToolTipLocation.Default)
                            Return -1
                        End If
                    End If
                End If
            End If
        End If

        ' Both cost boxes are optional. Empty text passes and only non-empty, non-numeric text
        ' fails, so "12.5" passes and "abc" shows the hint on that box.
        For Each txtCost As TextEdit In {txtCostIN, txtCostOUT}
            If txtCost.Text.Trim <> String.Empty AndAlso Not IsNumeric(txtCost.Text.Trim) Then
                ToolTipGeneral.ShowHint(My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, txtCost, DevExpress.Utils.ToolTipLocation.Default)
                Return -1
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' The customization info is deleted, rebuilt from this form and reinserted before validation
    ''' runs, so it is stored even when validation then stops the record save.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal c As Object, ByVal e As EventArgs) Handles cmdSave.Click
        ' Save / populate the Customization setup to .xml before everything
        Dim lstSTR As clsCustomInfoOp, arrList As ArrayList

        lstSTR = New clsCustomInfoOp ' initialize lstSTR
        arrList = New ArrayList() ' initiallize arrList

        ' Delete all the original info
        lstSTR.DeleteCustomInfo("K_REPORT", gn_Connection2DB) ' .xml related info (add/edit)
        arrList = lstSTR.UpdateCustomInfo("K_REPORT", Me)
        ' Insert report.xml

        lstSTR.InsertCustomInfo(arrList, gn_Connection2DB)

        ' On failure the hint is already shown and the form stays open. Nothing is written to the
        ' cost-center table.
        If InputValidation() = -1 Then
            Exit Sub
        End If

        If TableName = _CostCenter Then
            ' clsCostCenter works through the shared connection, and objC3 carries every value to
            ' be written.
            Dim StaffDB As clsCostCenter = New clsCostCenter(gn_Connection2DB)
            Dim objC3 As clsCostCenter.CostCenterTable
            objC3 = New clsCostCenter.CostCenterTable
            objC3.intStatusID = 1
            objC3.strCostCenterCode = txtCode.Text.Trim
            objC3.strDepartment = txtDesc.Text.Trim
            objC3.intCompanyID = gn_CompanyID
            If txtCostIN.Text.Trim <> String.Empty Then
                ' InputValidation has refused text that is not numeric. An empty field is skipped,
                ' so decCostIN keeps its default.
                objC3.decCostIN = CType(txtCostIN.Text.Trim, Double)
            End If
            If txtCostOUT.Text.Trim <> String.Empty Then
                objC3.decCostOut = CType(txtCostOUT.Text.Trim, Double)
            End If
            objC3.StrReserveCol1 = reserve_col1.Text.ToString().Trim()
            objC3.StrReserveCol2 = reserve_col2.Text.ToString().Trim()
            objC3.StrReserveCol3 = reserve_col3.Text.ToString().Trim()
            objC3.StrReserveCol4 = reserve_col4.Text.ToString().Trim()
            objC3.StrReserveCol5 = reserve_col5.Text.ToString().Trim()
            objC3.StrReserveCol6 = reserve_col6.Text.ToString().Trim()
            objC3.StrReserveCol7 = reserve_col7.Text.ToString().Trim()
            objC3.StrReserveCol8 = reserve_col8.Text.ToString().Trim()
            objC3.bReserveCol9 = reserve_col9.Checked
            objC3.bReserveCol10 = reserve_col10.Checked
            ' A date editor with no value gives an empty string. Otherwise the date is stored as
            ' text in the _UsrDtFormat layout.
            If reserve_col11.EditValue Is Nothing Then
                objC3.dtReserveCol11 = String.Empty
            Else
                objC3.dtReserveCol11 = Format(reserve_col11.DateTime, _UsrDtFormat)
            End If
            If reserve_col12.EditValue Is Nothing Then
                objC3.dtReserveCol12 = String.Empty
            Else
                objC3.dtReserveCol12 = Format(reserve_col12.DateTime, _UsrDtFormat)
            End If
            ' These two fields take the editor's Value directly rather than trimmed text.
            objC3.StrReserveCol13 = reserve_col13.Value
            objC3.StrReserveCol14 = reserve_col14.Value
            objC3.StrReserveCol15 = reserve_col15.Text.ToString().Trim()

            ' Duplicate matches this first branch, so a duplicated record is always inserted as a
            ' new row through AddRow and Save.
            If TableMode = "Add" Or TableMode = "Duplicate" Then
                StaffDB.AddRow(objC3)
                Dim retString As String
                retString = StaffDB.Save
                ' A failed save shows the error and exits before UpdateDataTableAfterSave and
                ' Close, so the form keeps its input for another try.
                If retString = RecordSave_FAIL Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf TableMode = "Edit" Or TableMode = "Duplicate" Then
                If Not FocusedRow Is Nothing Then
                    ' The stored ID is copied so that the update targets the loaded record. If
                    ' FocusedRow is Nothing, intCostCenterID keeps its default value.
                    objC3.intCostCenterID = FocusedRow.Item(Tbl_COSTCENTER_Col_CostCenterID)
                End If

                ' Update has three outcomes: RecordSave_FAIL, RecordUpdate_NULL (no record was
                ' changed) and any other string as success. The first two exit without touching
                ' OriginalDs or closing the form.
                StaffDB.AddUpdateRow(objC3)
                Dim retString As String
                retString = StaffDB.Update
                If retString = RecordSave_FAIL Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf retString = RecordUpdate_NULL Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NO_RECORD_UPDATE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        ' This must run after the database write, because the ID for a new in-memory row is read
        ' back from the database.
        UpdateDataTableAfterSave()

        ' The form closes only after the in-memory table has been updated.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the saved values into OriginalDs.Tables(0) without reloading it from the database.
    ''' Only the code, the department and, for new rows, the ID are written from the form.
    ''' </summary>
    Private Sub UpdateDataTableAfterSave()
        If TableMode = "Add" Or TableMode = "Duplicate" Then
            Dim row As DataRow

            ' NewRow starts with the table's default column values, and only three columns are
            ' filled below.
            row = OriginalDs.Tables(0).NewRow
            If TableName = _CostCenter Then
                ' The ID is looked up by trimmed code and company. This depends on the insert
                ' having completed and on the code being unused in the company, which the
                ' validation checks before saving.
                row.Item(Tbl_COSTCENTER_Col_CostCenterID) = Common.GetIDValue(gn_Connection2DB, Tbl_COSTCENTER_Name, txtCode.Text.Trim, gn_CompanyID)
                row.Item(Tbl_COSTCENTER_Col_CostCenterCode) = txtCode.Text.Trim
                row.Item(Tbl_COSTCENTER_Col_Department) = txtDesc.Text.Trim
            End If
            OriginalDs.Tables(0).Rows.Add(row)
            ' AcceptChanges marks the added row, and any other pending change in this table, as
            ' Unchanged, so the caller does not see it as a pending insert.
            OriginalDs.Tables(0).AcceptChanges()
        ElseIf TableMode = "Edit" Then
            If Not FocusedRow Is Nothing Then

                If TableName = _CostCenter Then
                    ' FocusedRow is changed first so that its ItemArray carries the new code and
                    ' department into LoadDataRow.
                    FocusedRow.Item(Tbl_COSTCENTER_Col_CostCenterCode) = txtCode.Text.Trim
                    FocusedRow.Item(Tbl_COSTCENTER_Col_Department) = txtDesc.Text.Trim
                End If
                ' LoadDataRow finds the row by the table's primary key and overwrites it, leaving
                ' it Unchanged. The value array comes from FocusedRow after its code and
                ' department have been set to the saved text.
                OriginalDs.Tables(0).LoadDataRow(FocusedRow.ItemArray, LoadOption.OverwriteChanges)
            End If

        ElseIf TableMode = "Duplicate" Then
            If Not FocusedRow Is Nothing Then
                If TableName = _CostCenter Then
                    FocusedRow.Item(Tbl_COSTCENTER_Col_CostCenterCode) = txtCode.Text.Trim
                    FocusedRow.Item(Tbl_COSTCENTER_Col_Department) = txtDesc.Text.Trim
                End If
                Dim row As DataRow = OriginalDs.Tables(0).NewRow
                ' The new row gets every column value of FocusedRow, including the code and
                ' department just set from the editors.
                row.ItemArray = FocusedRow.ItemArray
                OriginalDs.Tables(0).Rows.Add(row)
            End If
        End If
    End Sub
End Class
