' Fills and checks the inventory custom-field editors in LayoutControlINCustom on the storage
' form. AssignLayoutControlINCustomField loads INCustomDataset when needed and copies each row's
' stored value into the editor whose name matches the row's alias. CheckCustomValid later reads
' the same dataset to compare the manufacturing and expiry dates. Combo editors fill their item
' lists on first click or edit through LoadComboValue, which uses each control's Tag as a loaded
' flag. AddNewValueToCombo lets a user add typed text after permission, confirmation and limit
' checks, and the Leave handler puts fallback values into certain editors left empty or invalid.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Custom-field rows for the item. Table 0 holds one row per field, with its alias, input type
    ''' and stored value in input_des_en_us. It is shared by the assign and validate routines below.
    ''' </summary>
    Private INCustomDataset As DataSet
    ''' <summary>
    ''' Fallback written into txtINCusCol4 when its text is not an integer.
    ''' </summary>
    Private dblMinObjectSize As Integer
    ''' <summary>
    ''' Fallback written into txtINCusCol3 when it is left blank.
    ''' </summary>
    Private dblMinTareWeight As Integer

#Region "Common Function"

    ''' <summary>
    ''' Pushes each stored custom value into its editor. The control is found by name through
    ''' txn_field_alias, and the cast follows the row's input type, so the editor's class must match
    ''' that type or the CType throws.
    ''' </summary>
    Private Sub AssignLayoutControlINCustomField()

        ' The dataset is reloaded when it is missing, has no tables, or lacks the table named by
        ' CUSTOMER_TARE_WEIGHT. A dataset that already holds that table is reused as it is.
        If INCustomDataset Is Nothing OrElse INCustomDataset.Tables.Count = 0 OrElse INCustomDataset.Tables.Contains(clsCustomFieldConst.CUSTOMER_TARE_WEIGHT) = False Then
            INCustomDataset = LookupINField(_session.gdt.DBConnection, _session.gCulture, False, False, True)
        End If
        Dim tblCusRow As DataRow
        For Each tblCusRow In INCustomDataset.Tables(0).Rows
            ' Rows are skipped when deleted, when their English description is empty, or when no
            ' control with that alias exists in the layout. This keeps the casts below from
            ' meeting a missing control.
            If tblCusRow.RowState <> DataRowState.Deleted AndAlso tblCusRow(clsCPMTableFieldConst.field_des_en_us).ToString <> String.Empty AndAlso LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString) IsNot Nothing Then
                ' Input types not listed here leave their editor untouched.
                Select Case tblCusRow(clsCPMTableFieldConst.input_data_type).ToString
                    Case clsCustomFieldConst.cComboBoxDB
                        ' Single- and multi-value database combos both set a LookUpEdit. Any other
                        ' combo falls through to a ComboBoxEdit or plain TextEdit.
                        If tblCusRow(clsCPMTableFieldConst.multi_value_limit).ToString = clsCustomFieldConst.cSingleValue Then
                            CType(LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString), DevExpress.XtraEditors.LookUpEdit).EditValue = tblCusRow(clsCPMTableFieldConst.input_des_en_us).ToString
                        ElseIf tblCusRow(clsCPMTableFieldConst.multi_value_limit).ToString = clsCustomFieldConst.cMultiValue Then
                            CType(LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString), DevExpress.XtraEditors.LookUpEdit).EditValue = tblCusRow(clsCPMTableFieldConst.input_des_en_us).ToString
                        ElseIf tblCusRow(clsCPMTableFieldConst.input_data_type).ToString = clsCustomFieldConst.cTextList Or tblCusRow(clsCPMTableFieldConst.input_data_type).ToString = clsCustomFieldConst.cNumericList Or tblCusRow(clsCPMTableFieldConst.input_data_type).ToString = clsCustomFieldConst.cAlphanumericList Or tblCusRow(clsCPMTableFieldConst.input_data_type).ToString = clsCustomFieldConst.cDateValue Or tblCusRow(clsCPMTableFieldConst.input_data_type).ToString = clsCustomFieldConst.cDateLongValue Then
                            CType(LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString), DevExpress.XtraEditors.ComboBoxEdit).EditValue = tblCusRow(clsCPMTableFieldConst.input_des_en_us).ToString
                        Else
                            CType(LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString), DevExpress.XtraEditors.TextEdit).EditValue = tblCusRow(clsCPMTableFieldConst.input_des_en_us).ToString
                        End If
                    ' The value is passed as text for every editor type, so each editor converts
                    ' the string itself.
                    Case clsCustomFieldConst.cNumericValue
                        CType(LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString), DevExpress.XtraEditors.SpinEdit).EditValue = tblCusRow(clsCPMTableFieldConst.input_des_en_us).ToString
                    Case clsCustomFieldConst.cBooleanValue
                        CType(LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString), DevExpress.XtraEditors.CheckEdit).EditValue = tblCusRow(clsCPMTableFieldConst.input_des_en_us).ToString
                    Case clsCustomFieldConst.cDateLong
                        CType(LayoutControlINCustom.GetControlByName(tblCusRow(clsCPMTableFieldConst.txn_field_alias).ToString), DevExpress.XtraEditors.DateEdit).EditValue = tblCusRow(clsCPMTableFieldConst.input_des_en_us).ToString
                End Select
            End If
            tblCusRow = Nothing
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Blocks typing an apostrophe. Setting Handled stops the key from reaching the editor.
    ''' </summary>
    Private Sub TextEdit_KeyPress(ByVal c As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "'" Then
            SendKeys.Send("")
            e.Handled = True
        End If
    End Sub

    ' Refine dynamic dropdown list.
    Private Sub NotLoadProperty_MouseClick(ByVal c As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Mouse clicks and value changes share the same lazy-load path.
        LoadComboValue(c)
    End Sub
    ''' <summary>
    ''' Loads a combo's list the first time it is needed. The control name picks the list; a name
    ''' not in the Select Case leaves strListName empty.
    ''' </summary>
    Protected Sub LoadComboValue(ByVal sender As Object)
        If TypeOf sender Is ComboBoxEdit Then
            Dim strListName As String = String.Empty
            Dim blnIsLoaded As Boolean = False
            Select Case CType(sender, ComboBoxEdit).Name
                Case "lueINCusCol2"
                    strListName = ClsShowProgress.strListMfgRef
                Case "lueINCusCol3"
                    strListName = ClsShowProgress.strListMfgRem
                Case "lueINCusCol4"
                    strListName = ClsShowProgress.strListVenRef
                Case "lueINCusCol5"
                    strListName = ClsShowProgress.strListVenCode
                Case "lueINCusCol6"
                    strListName = ClsShowProgress.strListSalesOrderRef
                Case "lueINCusCol7"
                    strListName = ClsShowProgress.strListSalesOrderDate
            End Select

            ' A Tag of Nothing converts to False, so untouched combos count as not loaded.
            blnIsLoaded = CType(CType(sender, ComboBoxEdit).Tag, Boolean)
            ' Loading needs both an empty item list and a false flag. A list already filled some
            ' other way is never fetched again.
            If CType(sender, ComboBoxEdit).Properties.Items.Count = 0 Then
                If Not blnIsLoaded Then
                    ClsShowProgress.ShowLookupListProgress(strListName, CType(sender, ComboBoxEdit).Properties)
                    ' The flag is set even if the fetch added no items, so an empty list does not
                    ' trigger a fresh fetch on every click.
                    CType(sender, ComboBoxEdit).Tag = True
                End If
            End If

        End If
    End Sub

    Private Sub ComboBoxEdit_EditValueChanging(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        LoadComboValue(c)
    End Sub
    ''' <summary>
    ''' Offers to add the typed text to the combo's items when it is not already there. Each refusal
    ''' or failed check clears EditValue and returns, so unlisted text is never left in the editor.
    ''' </summary>
    Private Sub AddNewValueToCombo(ByVal c As Object)
        If TypeOf c Is ComboBoxEdit Then
            If Not CType(c, ComboBoxEdit).Properties.Items.Contains(CType(c, ComboBoxEdit).Text) Then
                ' Add new lookup item to list data
                If _session.AllowManageLookupListDataFlag = False Then
                    ' Without list-management rights the entry is rejected outright, before any
                    ' privilege or limit check.
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART1 & " " & My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    CType(c, ComboBoxEdit).EditValue = String.Empty
                    Return
                Else
                    ' Add to List privilege code check
                    If _session.AllowManageLookupListDataFlag = True Then
                        ' lueINCusCol9 also needs its own add privilege on top of the general
                        ' flag.
                        If CType(c, ComboBoxEdit).Name = "lueINCusCol9" Then
                            If _session.MyUserProfile.IsPrivilegesCodeAllowed(clsControl.cPrivilege_Add_CustomField_ProjectCode) = False Then
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_RETRIEVE_NO_AUTHOR_ACCESS_CONTACT_ADMIN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                CType(c, ComboBoxEdit).EditValue = String.Empty
                                Return
                            End If
                        End If
                    End If
                End If
                ' Answering No clears the text instead of adding it.
                If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & CType(c, ComboBoxEdit).Text & My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    ' Lookup edit checks the limit control
                    If _session.CheckCustomLimit Then

                        ' Only lueINCusCol5 (customer limit) and lueINCusCol9 (supplier limit) are
                        ' checked; other combos always pass this step.
                        Dim boolExceedFlg As Boolean = False

                        If CType(c, ComboBoxEdit).Name = "lueINCusCol5" Then
                            If _session.Customer.IsCustomerExceedLimit() Then
                                boolExceedFlg = True
                            End If
                        ElseIf CType(c, ComboBoxEdit).Name = "lueINCusCol9" Then
                            If _session.Customer.IsSupplierExceedLimit() Then
                                boolExceedFlg = True
                            End If
                        End If

                        If boolExceedFlg Then
                            ' Reset default position for the exceed limit warning message
                            Dim FrmQue As New XtraFrmQuestion
                            ' A new XtraFrmQuestion is shown modally, then disposed straight
                            ' after.
                            FrmQue.WindowState = FormWindowState.Normal
                            FrmQue.StartPosition = FormStartPosition.CenterScreen
                            FrmQue.lblRemark.Text = CLSCPMCommonDefinitionV5_3.gcstrGlobalErrHeader & vbCrLf & My.Resources.Msg_COM_EXCEED_LIMIT1 & " " & My.Resources.Msg_COM_EXCEED_LIMIT2_1 & " " & My.Resources.Msg_COM_EXCEED_LIMIT3
                            FrmQue.ShowDialog()
                            FrmQue.Dispose()
                            FrmQue = Nothing

                            CType(c, ComboBoxEdit).EditValue = String.Empty
                            Exit Sub
                        End If
                    End If

                    ' Only the local item list changes here; the new value is not written anywhere
                    ' else by this method.
                    CType(c, ComboBoxEdit).Properties.Items.Add(CType(c, ComboBoxEdit).Text)
                Else
                    CType(c, ComboBoxEdit).EditValue = String.Empty
                End If
            End If
        Else
            Exit Sub
        End If
    End Sub

    ' Check Manufacturer Date & Expiry Date
    Private Function CheckCustomValid() As Boolean

        ' With no dataset loaded there is nothing to compare, so validation passes.
        If INCustomDataset Is Nothing Then Return True
        If INCustomDataset.Tables.Count = 0 Then Return True

        ' The filter expression comes from the EXPIRY_DATE constant. Only the first matching row
        ' is used.
        Dim drExpiryDate() As DataRow = INCustomDataset.Tables(0).Select(clsCustomFieldConst.EXPIRY_DATE)
        Dim drManuDate() As DataRow
        Dim dtmExpiryDate As Date
        If drExpiryDate.Length > 0 Then
            ' CDate throws if the stored value is not a date.
            dtmExpiryDate = CDate(drExpiryDate(0)(clsCPMTableFieldConst.input_des_en_us))
        Else
            ' A missing expiry row counts as today, as does a missing manufacturing row below.
            ' With both missing, the dates are equal and the first test passes.
            dtmExpiryDate = Today
        End If
        drExpiryDate = Nothing
        drManuDate = INCustomDataset.Tables(0).Select(clsCustomFieldConst.MANUFACTURING_DATE)
        Dim dtmManuDate As Date
        If drManuDate.Length > 0 Then
            dtmManuDate = CDate(drManuDate(0)(clsCPMTableFieldConst.input_des_en_us))
        Else
            dtmManuDate = Today
        End If
        drManuDate = Nothing

        ' Fails only when expiry is strictly earlier. For example, expiry one day before
        ' manufacture is rejected, and equal dates pass.
        If dtmExpiryDate <> dtmManuDate AndAlso dtmExpiryDate < dtmManuDate Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_EXPIRY_DATE_MUST_GREATER_THAN_MANU_DATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' A manufacturing date of tomorrow fails even when expiry is later.
        If dtmManuDate > Today Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_MANU_DATE_MUST_LESS_TODAY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Fills defaults when an editor loses focus. The GetType Is tests match only the exact class,
    ''' so subclasses of TextEdit or LookUpEdit skip both branches.
    ''' </summary>
    Private Sub INCustomFieldEmptyValue_Leave(ByVal c As Object, ByVal e As System.EventArgs)
        If c.GetType Is GetType(DevExpress.XtraEditors.TextEdit) Then
            If (CType(c, TextEdit).Text.Trim() = String.Empty) Then
                If (CType(c, TextEdit).Name = "txtINCusCol3") Then
                    ' A blank tare weight becomes dblMinTareWeight, for example "0" if that field
                    ' holds zero.
                    CType(c, TextEdit).Text = CStr(dblMinTareWeight)
                End If
            Else
                ' Check Object Size
                If (CType(c, TextEdit).Name = "txtINCusCol4") Then
                    ' Only non-blank text is checked here, so a blank txtINCusCol4 stays blank.
                    If IsInteger(CType(c, TextEdit).Text) = False Then
                        CType(c, TextEdit).Text = CStr(dblMinObjectSize)
                    End If
                End If
            End If
        ElseIf c.GetType Is GetType(DevExpress.XtraEditors.LookUpEdit) Then

            ' Both a Nothing value and whitespace count as empty.
            If CType(c, DevExpress.XtraEditors.LookUpEdit).EditValue Is Nothing OrElse CType(c, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString().Trim() = String.Empty Then

                If CType(c, LookUpEdit).Name = "lueINCusCol1" Then
                    ' With no saved default, the user is asked whether to pick one. Saying No
                    ' leaves the lookup empty.
                    If My.Settings.Default_IN_OPE.Trim() = String.Empty Then
                        If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_STORAGE_NO_DEFAULT_IN, My.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Dim strDefaultValue As String = String.Empty
                            ' The chosen default arrives as a description and is converted to its
                            ' code before it goes into the lookup.
                            strDefaultValue = ClsAssignDefaultOperationTask.AssignDefaultOperationTask(TXN_TASK_IN)
                            If (strDefaultValue IsNot Nothing AndAlso strDefaultValue.Trim <> String.Empty) Then

                                ' The task description is converted to its code
                                strDefaultValue = GetTxnTaskCodeFromDesc(_session.gdt, _session.gCulture, strDefaultValue, True)
                                CType(c, LookUpEdit).EditValue = strDefaultValue
                                ' Saving the choice means a later empty lueINCusCol1 takes the
                                ' Else branch and gets this value without asking again.
                                My.Settings.Default_IN_OPE = CType(c, LookUpEdit).EditValue.ToString()
                            End If
                        End If
                    Else
                        ' The saved default is reused without a prompt.
                        CType(c, LookUpEdit).EditValue = My.Settings.Default_IN_OPE
                    End If
                End If
            End If
        End If
    End Sub

End Class
