' Handles saving and validating a tax scheme from the setup form. Saving first stores the layout
' customization under the key "TAX_SCHEME_SETUP", then runs ValidateData, whose duplicate checks
' query TAX_SCHEME through the shared LE connection. Valid input in Setup mode becomes a
' clsTaxScheme.TaxSchemeTable that is inserted in Add or Copy mode and updated in Edit or View
' mode. After a successful save, RefreshDataGrid copies the values into dsData so the calling grid
' matches the database without a reload, and the form closes.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmTaxScheme
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Event"
    Private Sub sbCustomization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        ' The key stored in the Tag is the same key that cmdSave_Click uses to delete and
        ' re-insert custom info, so the two must stay identical.
        Me.LayoutControlTaxScheme.Tag = "TAX_SCHEME_SETUP"
        CreateButtonCustomization(LayoutControlTaxScheme, sbCustomization, "TAX_SCHEME_SETUP")
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim objclsCustomInfo As New clsCustomInfoOp
        Dim arlCustomInfoOp As New ArrayList

        'Save CustomInfo 
        objclsCustomInfo.DeleteCustomInfo("TAX_SCHEME_SETUP", LE)
        ' The stored entries for this key are deleted and then re-inserted from the current form
        ' state, which replaces them rather than adding to them.
        arlCustomInfoOp = objclsCustomInfo.UpdateCustomInfo("TAX_SCHEME_SETUP", Me)
        objclsCustomInfo.InsertCustomInfo(arlCustomInfoOp, LE)
        ' Custom info is saved before validation, so layout changes are kept even when validation
        ' fails and the form stays open.
        If ValidateData() = -1 Then
            Exit Sub
        End If

        'check mode
        If strFromForm = "Setup" Then
            ' Only Setup mode writes to the database. Other modes go straight to RefreshDataGrid
            ' and Close.
            Dim objclsTaxScheme As New clsTaxScheme(LE)
            Dim TaxSchemeStr As New clsTaxScheme.TaxSchemeTable

            ' Fill data With dataSet
            TaxSchemeStr.intStatusID = 1
            TaxSchemeStr.strTaxCode = Me.txtCode.Text.Trim
            TaxSchemeStr.strTaxDesc = Me.txtDesc.Text.Trim
            TaxSchemeStr.intCompanyID = CompanyID
            ' CDbl relies on ValidateData having already confirmed that txtValue is numeric.
            TaxSchemeStr.dblValue = CDbl(Me.txtValue.Text)
            ' The value type is always saved as a percentage. No other type can be entered here.
            TaxSchemeStr.StrValueType = "%"
            TaxSchemeStr.StrReserveCol1 = Me.reserve_col1.Text.ToString.Trim
            TaxSchemeStr.StrReserveCol2 = Me.reserve_col2.Text.ToString.Trim
            TaxSchemeStr.StrReserveCol3 = Me.reserve_col3.Text.ToString.Trim
            TaxSchemeStr.StrReserveCol4 = Me.reserve_col4.Text.ToString.Trim
            TaxSchemeStr.StrReserveCol5 = Me.reserve_col5.Text.ToString.Trim
            TaxSchemeStr.StrReserveCol6 = Me.reserve_col6.Text.ToString.Trim
            TaxSchemeStr.StrReserveCol7 = Me.reserve_col7.Text.ToString.Trim
            TaxSchemeStr.StrReserveCol8 = Me.reserve_col8.Text.ToString.Trim
            TaxSchemeStr.bReserveCol9 = Me.reserve_col9.Checked
            TaxSchemeStr.bReserveCol10 = Me.reserve_col10.Checked

            ' An empty date editor is stored as an empty string. Otherwise the date is formatted
            ' with DATEFORMAT_TYPE.
            If Me.reserve_col11.EditValue Is Nothing Then
                TaxSchemeStr.dtReserveCol11 = String.Empty
            Else
                TaxSchemeStr.dtReserveCol11 = Format(Me.reserve_col11.DateTime, DATEFORMAT_TYPE)
            End If

            If Me.reserve_col12.EditValue Is Nothing Then
                TaxSchemeStr.dtReserveCol12 = String.Empty
            Else
                TaxSchemeStr.dtReserveCol12 = Format(Me.reserve_col12.DateTime, DATEFORMAT_TYPE)
            End If


            ' Numeric spin values are converted to Double and placed in fields whose names begin
            ' with Str.
            TaxSchemeStr.StrReserveCol13 = CDbl(Me.reserve_col13.Value)
            TaxSchemeStr.StrReserveCol14 = CDbl(Me.reserve_col14.Value)
            TaxSchemeStr.StrReserveCol15 = Me.reserve_col15.Text.ToString.Trim

            ' Copy is treated like Add, so a copied scheme is inserted as a new record.
            If Me.strMode = "Add" Or Me.strMode = "Copy" Then
                objclsTaxScheme.AddRow(TaxSchemeStr)
                ' Save reports its result as text; "done insert into TaxScheme" is success.
                If objclsTaxScheme.Save() <> "done insert into TaxScheme" Then
                    ' On failure, Exit Sub skips the grid refresh and keeps the form open so the
                    ' user can retry.
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf Me.strMode = "Edit" Or Me.strMode = "View" Then
                If Not TaxSchemeRow Is Nothing Then
                    ' The record to update is identified by IntID from the row passed in. If that
                    ' row is Nothing, intTaxSchemeID stays unset.
                    TaxSchemeStr.intTaxSchemeID = CInt(TaxSchemeRow("IntID"))
                End If
                objclsTaxScheme.AddUpdateRow(TaxSchemeStr)
                Dim strResult As String
                strResult = objclsTaxScheme.Update
                ' Update reports its outcome as text. "Update Failed" and "No record found to
                ' update" both stop here, and any other text counts as success.
                If strResult = "Update Failed" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf strResult = "No record found to update" Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_NO_RECORD_UPDATE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        ' This is reached only after a successful save, or directly when not in Setup mode.
        RefreshDataGrid()
        Me.Close()

    End Sub

#End Region

#Region "Function"
    ''' <summary>
    ''' Returns -1 when TAX_SCHEME already holds the trimmed description for this company, and 0
    ''' otherwise. Outside Setup mode no Return runs, so the function yields the Integer default of
    ''' 0.
    ''' </summary>
    Private Function CheckDuplicateDesc() As Integer
        If strFromForm = "Setup" Then
            Dim dsDesc As New DataSet
            Dim daDesc As New SqlDataAdapter
            daDesc.SelectCommand = New SqlCommand
            ' The LE connection is opened here and closed on both return paths below.
            LE.OpenDB()
            daDesc.SelectCommand.Connection = LE.DBConnection
            daDesc.SelectCommand.CommandType = CommandType.Text
            With daDesc.SelectCommand
                .CommandText = "SELECT IntID FROM TAX_SCHEME WHERE StrDescription = @Description AND IntCompanyID = @CompanyID"
                .Parameters.AddWithValue("@Description", Me.txtDesc.Text.Trim)
                .Parameters.AddWithValue("@CompanyID", CompanyID)
            End With
            daDesc.Fill(dsDesc)
            ' Any matching row counts as a duplicate, because the query does not exclude the
            ' record being edited. ValidateData avoids false hits in Edit mode by calling this
            ' only when the description has changed.
            If dsDesc.Tables(0).Rows.Count > 0 Then
                daDesc.Dispose()
                LE.CloseDB()
                Return -1
            End If
            daDesc.Dispose()
            LE.CloseDB()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns -1 when the trimmed code already exists in TAX_SCHEME for this company, and 0
    ''' otherwise. The command text and parameters are set only in Setup mode.
    ''' </summary>
    Private Function CheckDuplicateCode() As Integer
        Dim dsCode As New DataSet
        Dim daCode As New SqlDataAdapter
        daCode.SelectCommand = New SqlCommand
        LE.OpenDB()
        daCode.SelectCommand.Connection = LE.DBConnection
        daCode.SelectCommand.CommandType = CommandType.Text
        If strFromForm = "Setup" Then
            With daCode.SelectCommand
                .CommandText = "SELECT IntID FROM TAX_SCHEME WHERE IntCode = @Code AND IntCompanyID = @CompanyID"
                .Parameters.AddWithValue("@Code", Me.txtCode.Text.Trim)
                .Parameters.AddWithValue("@CompanyID", CompanyID)
            End With
        End If
        daCode.Fill(dsCode)
        If dsCode.Tables(0).Rows.Count > 0 Then
            daCode.Dispose()
            LE.CloseDB()
            Return -1
        End If
        daCode.Dispose()
        LE.CloseDB()
        Return 0
    End Function

    ''' <summary>
    ''' Returns -1 at the first failing check and shows a hint on the offending editor. Returns 0
    ''' when all checks pass. Checks run in this order: empty code, duplicate code, empty
    ''' description, duplicate description, then the value.
    ''' </summary>
    Private Function ValidateData() As Integer
        If Me.txtCode.Text.Trim = String.Empty Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_CODE_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
            Return -1
        End If

        ' AndAlso skips the database query unless the mode is Add or Copy.
        If (strMode = "Add" Or strMode = "Copy") AndAlso CheckDuplicateCode() = -1 Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
            Return -1
        End If

        If Me.txtDesc.Text.Trim = String.Empty Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DESC_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtDesc, DevExpress.Utils.ToolTipLocation.RightBottom)
            Return -1
        End If

        If (strMode = "Add" Or strMode = "Copy") AndAlso CheckDuplicateDesc() = -1 Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_DESC, My.Resources.Msg_Title_ERR, txtDesc, DevExpress.Utils.ToolTipLocation.RightBottom)
            Return -1
        End If

        If strMode = "Edit" Or strMode = "View" Then
            ' In Edit or View mode, the code is checked for duplicates only when it differs from
            ' the loaded row. For example, if the row's IntCode is "GST" and the user keeps "GST",
            ' no query runs. If the user changes it to a code that already exists, -1 is returned.
            If Not TaxSchemeRow Is Nothing AndAlso TaxSchemeRow("IntCode").ToString <> Me.txtCode.Text.Trim AndAlso Me.txtCode.Text.Trim <> String.Empty AndAlso CheckDuplicateCode() = -1 Then
                ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, txtCode, DevExpress.Utils.ToolTipLocation.RightBottom)
                Return -1
            End If
            If Not TaxSchemeRow Is Nothing AndAlso TaxSchemeRow("StrDescription").ToString <> Me.txtDesc.Text.Trim AndAlso Me.txtDesc.Text.Trim <> String.Empty AndAlso CheckDuplicateDesc() = -1 Then
                ToolTipGeneral.ShowHint(My.Resources.Msg_GENERAL_EDITOR_DUPLICATE_DESC, My.Resources.Msg_Title_ERR, txtDesc, DevExpress.Utils.ToolTipLocation.RightBottom)
                Return -1
            End If
        End If

        ' This checks that the value is present and numeric.
        If Me.txtValue.Text.Trim.Equals(String.Empty) OrElse Not IsNumeric(Me.txtValue.Text.Trim) Then
            ToolTipGeneral.ShowHint(My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, txtValue, DevExpress.Utils.ToolTipLocation.RightBottom)
            Return -1
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Updates dsData in memory so the calling grid shows the change without re-querying.
    ''' </summary>
    Private Sub RefreshDataGrid()
        Dim drDataRow As DataRow

        If Me.strMode = "Add" Or Me.strMode = "Copy" Then
            'New Row
            drDataRow = dsData.Tables(0).NewRow()
            'Fill data with dataset
            If Me.strFromForm = "Setup" Then
                ' Code is filled with the ID that Common.GetIDValue returns for the just-saved
                ' code and company.
                drDataRow("Code") = Common.GetIDValue(LE, "TAX_SCHEME", Me.txtCode.Text.Trim, CompanyID)
                drDataRow("IntCode") = Me.txtCode.Text.Trim
                drDataRow("StrDescription") = Me.txtDesc.Text.Trim
                drDataRow("dblValue") = Me.txtValue.Text.Trim

            End If
            'Add back to dataTable
            dsData.Tables(0).Rows.Add(drDataRow)
            ' AcceptChanges marks the added row as unchanged, so the table does not treat it as a
            ' pending insert.
            dsData.Tables(0).AcceptChanges()

        ElseIf Me.strMode = "Edit" Then
            If Not TaxSchemeRow Is Nothing Then
                If Me.strFromForm = "Setup" Then
                    TaxSchemeRow("IntCode") = Me.txtCode.Text.Trim
                    TaxSchemeRow("StrDescription") = Me.txtDesc.Text.Trim
                    TaxSchemeRow("dblValue") = Me.txtValue.Text.Trim

                End If
                'Add to dataSet
                dsData.Tables(0).LoadDataRow(TaxSchemeRow.ItemArray, LoadOption.OverwriteChanges)
            End If
        ElseIf Me.strMode = "Delete" Then
            If Not TaxSchemeRow Is Nothing Then
                If Me.strFromForm = "Setup" Then
                    TaxSchemeRow("IntCode") = Me.txtCode.Text.Trim
                    TaxSchemeRow("StrDescription") = Me.txtDesc.Text.Trim
                    TaxSchemeRow("dblValue") = Me.txtValue.Text.Trim
                End If
                Dim newDataRow As DataRow
                newDataRow = dsData.Tables(0).NewRow
                newDataRow.ItemArray = TaxSchemeRow.ItemArray
                ' In Delete mode, a copy of the row's values is added as a new row in dsData.
                dsData.Tables(0).Rows.Add(newDataRow)

            End If
        End If
    End Sub

#End Region
End Class
