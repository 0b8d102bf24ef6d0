' Saves one master record with a code and a description from the general editor form.
' gstrIntegClassName picks the entity class and strMode picks insert or update. The save-button
' handler runs validate_data first. It then copies the code, the description, a fixed status of 1
' and fifteen reserve-column controls into that class's table structure, hands the structure to a
' new instance of the class, and calls Save for Add or Copy or Update for Edit or View. Each class
' reports its outcome as its own text, so every branch compares against different strings to
' choose the failure, no-record-updated or success message. Failure and no-record answers exit
' with the form left open, and every other path ends by refreshing the list and closing the form.
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.My.Resources
Imports System.Windows.Forms
Partial Public Class XtraFrmGeneralEditor
    Inherits XtraForm


#Region "Public Interface"

#End Region
    ''' <summary>
    ''' Runs when the save button is clicked. The list refresh and form close at the end run only
    ''' when no branch has exited early. A class name that matches no Case saves nothing but still
    ''' refreshes and closes. So does a mode other than Add, Copy, Edit or View, except that the
    ''' cases that call CustomInfoOperation still call it.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' validate_data signals a rejected form by returning -1. In that case nothing is built or
        ' saved, no message comes from this handler, and the form stays open with the user's
        ' input. Any other return value lets the save go ahead.
        If validate_data() = -1 Then Exit Sub
        ' Each Case label is the entity class name written as plain text. A renamed class or a new
        ' entity therefore needs a matching label here, or the click falls through to refresh and
        ' close without saving.
        Select Case gstrIntegClassName

            ' Packing record. Updates are keyed by the selected list row's Pack ID column. Save
            ' and Update each report success or failure through packing-specific strings.
            Case "clsPacking"
                Dim pack As clsPacking
                ' A new instance is built over the shared GConnection on every click, and the row
                ' handed to it below is the only row this handler gives it.
                pack = New clsPacking(GConnection)

                Dim packTbl As clsPacking.PackingTable
                ' This handler reads no status control, so every packing row it writes, new or
                ' edited, carries status 1.
                packTbl.intStatusID = 1
                ' Code and description are trimmed at both ends before storing. For example, "
                ' BOX  " becomes "BOX", and a code of only spaces becomes an empty string.
                packTbl.strCode = txtCode.Text.Trim()
                packTbl.strDesc = txtDesc.Text.Trim()
                ' The packing row takes its company from the global GCompanyID, not from a control
                ' on this form.
                packTbl.intCompanyID = GCompanyID
                'Reserve Col
                packTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                ' Reserve columns 1 to 8 are free text. Text is already a string, so ToString
                ' returns it as is, and Trim removes the outer spaces just as it does for the
                ' code.
                packTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                packTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                packTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                packTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                packTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                packTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                packTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                ' Columns 9 and 10 come from check boxes and carry their Checked state as True or
                ' False.
                packTbl.bReserveCol9 = reserve_col9.Checked
                packTbl.bReserveCol10 = reserve_col10.Checked
                ' Columns 11 and 12 are dates passed as text. An empty date editor has EditValue
                ' Nothing and yields an empty string. Otherwise the picked date is formatted with
                ' the shared gdtmShortFormat pattern, so all entities get the same date text
                ' layout.
                If (reserve_col11.EditValue Is Nothing) Then
                    packTbl.dtReserveCol11 = String.Empty
                Else
                    packTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    packTbl.dtReserveCol12 = String.Empty
                Else
                    packTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                ' Columns 13 and 14 come from numeric editors, whose Value is converted to Double
                ' before it is assigned. For example, an editor showing 2.5 passes on 2.5.
                packTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                packTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                ' Column 15 is read as trimmed text in the same way as columns 1 to 8.
                packTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim

                ' Add and Copy both take the insert path. A copied record is therefore written as
                ' a new row built from the fields on screen, and the row it was copied from is
                ' left unchanged.
                If strMode = "Add" Or strMode = "Copy" Then

                    ' The row is handed to the packing object before Save runs, because Save is
                    ' called on that same instance with no row argument.
                    pack.AddRow(packTbl)
                    ' An insert counts as successful only when the result is the class's own
                    ' success answer. Any other result shows the failure message and exits
                    ' before the refresh and close.
                    If pack.Save <> "Packing table has been updated" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub

                    End If
                    ' After this success message, control leaves the If and goes on to
                    ' CustomInfoOperation, then to the refresh and close at the end of the
                    ' handler.
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    ' Edit and View both take the update path. The key comes from the selected
                    ' list row: a stored value of 42 or "42" becomes 42 through CInt. When
                    ' drCurrent is Nothing, the key field keeps whatever the structure held by
                    ' default.
                    If Not drCurrent Is Nothing Then packTbl.intPackID = CInt(drCurrent("Pack ID"))

                    ' AddUpdateRow is the update counterpart of AddRow. It must come before
                    ' Update, which is called on the same instance.
                    pack.AddUpdateRow(packTbl)
                    Dim UpdateRet As String

                    ' Update() returns a status string that is read differently from Save().
                    ' The class's failure answer shows the failure message, its no-data answer
                    ' the no-record-updated message, and any other value counts as a successful save.
                    UpdateRet = pack.Update()

                    ' Only these two exact strings stop the handler. A success text, or any other
                    ' answer the class returns, falls through to the success message.
                    If UpdateRet = "Error While Updating Packing" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "No data need update" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    ' This message is reached by every Update answer except the two matched above.
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                ' Runs after either save path with the "Pack" key. It also runs when strMode
                ' matched neither branch, because it sits outside the mode If.
                CustomInfoOperation("Pack")

            ' Payment term record. The flow is the same as packing, but the row is handed over
            ' with AddInsertRow or AddModifiedRow and the class answers with its own sentences.
            Case "clsPaymentTerm"
                Dim objPaymentTerm As clsPaymentTerm

                ' As with packing, this instance is built fresh on each click over GConnection.
                objPaymentTerm = New clsPaymentTerm(GConnection)

                Dim objPaymentTermTbl As clsPaymentTerm.PaymentTermTable
                objPaymentTermTbl.intStatusID = 1
                objPaymentTermTbl.strCode = txtCode.Text.Trim()
                ' Code and description are trimmed here exactly as for the other entities, and
                ' status is fixed at 1.
                objPaymentTermTbl.strDesc = txtDesc.Text.Trim()

                'Reserve Col
                objPaymentTermTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                objPaymentTermTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                objPaymentTermTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                objPaymentTermTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                objPaymentTermTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                objPaymentTermTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                objPaymentTermTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                objPaymentTermTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                objPaymentTermTbl.bReserveCol9 = reserve_col9.Checked
                objPaymentTermTbl.bReserveCol10 = reserve_col10.Checked
                ' The empty-date check works as in the packing case: no date picked stores an
                ' empty string, and otherwise the date is formatted with gdtmShortFormat.
                If (reserve_col11.EditValue Is Nothing) Then
                    objPaymentTermTbl.dtReserveCol11 = String.Empty
                Else
                    objPaymentTermTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    objPaymentTermTbl.dtReserveCol12 = String.Empty
                Else
                    objPaymentTermTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                objPaymentTermTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                objPaymentTermTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                objPaymentTermTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim

                ' Add and Copy insert a new payment-term row, and Edit and View update the
                ' existing one.
                If strMode = "Add" Or strMode = "Copy" Then

                    objPaymentTerm.AddInsertRow(objPaymentTermTbl)
                    ' The insert counts as done only when Save returns exactly "Save payment term
                    ' setting completed.", including the final full stop. Any other text is
                    ' reported as a failed save and keeps the form open.
                    If objPaymentTerm.Save <> "Save payment term setting completed." Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    If Not drCurrent Is Nothing Then
                        ' The key is the list's ID column (LookupPaymentTermByStatus names it so).
                        objPaymentTermTbl.intPaymentTermID = CInt(drCurrent("ID"))
                    End If

                    ' AddModifiedRow hands the edited row to the object, and Update, called next
                    ' on the same instance, reports the outcome.
                    objPaymentTerm.AddModifiedRow(objPaymentTermTbl)
                    Dim UpdateRet As String

                    UpdateRet = objPaymentTerm.Update()

                    ' The failure sentence shows the error, and the sentence for no matching row
                    ' shows the no-record message. Both keep the form open. Any other answer, for
                    ' example "OK", matches neither and is reported as saved.
                    If UpdateRet = "Cannot Update payment term setting." Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "There are found no payment term row to update." Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                ' Payment-term extra information is handled under the "PaymentTerm" key after
                ' either save path.
                CustomInfoOperation("PaymentTerm")

            ' SrTxnType record. It follows the same flow, uses the AddRow and AddUpdateRow pair
            ' like packing, and answers with short codes.
            Case "clsSrTxnType"
                Dim objSrTxnType As clsSrTxnType

                objSrTxnType = New clsSrTxnType(GConnection)

                Dim objSrTxnTypeTbl As clsSrTxnType.SrTxnTypeTable
                objSrTxnTypeTbl.strCode = txtCode.Text.Trim()
                objSrTxnTypeTbl.strDesc = txtDesc.Text.Trim()
                ' Status and company are set after code and description here. The order among
                ' these assignments has no effect, because each writes a separate field of one
                ' structure.
                objSrTxnTypeTbl.intStatusID = 1
                objSrTxnTypeTbl.intCompanyID = GCompanyID
                'Reserve Col
                objSrTxnTypeTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                objSrTxnTypeTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                objSrTxnTypeTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                objSrTxnTypeTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                objSrTxnTypeTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                objSrTxnTypeTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                objSrTxnTypeTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                objSrTxnTypeTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                objSrTxnTypeTbl.bReserveCol9 = reserve_col9.Checked
                objSrTxnTypeTbl.bReserveCol10 = reserve_col10.Checked
                ' An empty date editor gives an empty string, and a picked date becomes text in
                ' the gdtmShortFormat pattern.
                If (reserve_col11.EditValue Is Nothing) Then
                    objSrTxnTypeTbl.dtReserveCol11 = String.Empty
                Else
                    objSrTxnTypeTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    objSrTxnTypeTbl.dtReserveCol12 = String.Empty
                Else
                    objSrTxnTypeTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                objSrTxnTypeTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                objSrTxnTypeTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                objSrTxnTypeTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim
                ' Add and Copy insert, and Edit and View update, as in the other cases.
                If strMode = "Add" Or strMode = "Copy" Then


                    objSrTxnType.AddRow(objSrTxnTypeTbl)
                    ' For this class, only a Save answer of exactly "OK" counts as a successful
                    ' insert.
                    If objSrTxnType.Save <> "OK" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    If Not drCurrent Is Nothing Then
                        ' The key is the list's RowNum column (LookupSRTxnType names it so).
                        objSrTxnTypeTbl.intSrTxnTypeID = CInt(drCurrent("RowNum"))
                    End If

                    ' The edited row is handed over before Update, so Update acts on this row.
                    objSrTxnType.AddUpdateRow(objSrTxnTypeTbl)
                    Dim UpdateRet As String

                    UpdateRet = objSrTxnType.Update()

                    ' "BadCon" means the update failed, and "Nothing" means no row was updated.
                    ' Both are compared as plain text, so "Nothing" here is a string and not the
                    ' VB Nothing value.
                    If UpdateRet = "BadCon" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "Nothing" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                ' Extra information for this entity is handled under the "SrTxnType" key.
                CustomInfoOperation("SrTxnType")

            ' Unit-of-measure record. Updates are keyed by the list's "UOM Id" column, and the
            ' name must match that column exactly as written.
            Case "clsUOM"
                Dim objUOM As clsUOM

                objUOM = New clsUOM(GConnection)

                Dim objUOMTbl As clsUOM.UOMTable
                objUOMTbl.strCode = txtCode.Text.Trim()
                objUOMTbl.strDesc = txtDesc.Text.Trim()
                objUOMTbl.intStatusID = 1
                ' The company comes from GCompanyID as for packing, and status is fixed at 1.
                objUOMTbl.intCompanyID = GCompanyID
                'Reserve Col
                objUOMTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                objUOMTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                objUOMTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                objUOMTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                objUOMTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                objUOMTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                objUOMTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                objUOMTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                objUOMTbl.bReserveCol9 = reserve_col9.Checked
                objUOMTbl.bReserveCol10 = reserve_col10.Checked
                ' Date columns 11 and 12 follow the same rule: empty editor gives an empty string,
                ' and otherwise the date is formatted with gdtmShortFormat.
                If (reserve_col11.EditValue Is Nothing) Then
                    objUOMTbl.dtReserveCol11 = String.Empty
                Else
                    objUOMTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    objUOMTbl.dtReserveCol12 = String.Empty
                Else
                    objUOMTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                objUOMTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                objUOMTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                objUOMTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim
                ' Add and Copy insert, and Edit and View update.
                If strMode = "Add" Or strMode = "Copy" Then


                    objUOM.AddRow(objUOMTbl)
                    ' Save must return exactly "Saved" for the insert to be reported as
                    ' successful.
                    If objUOM.Save <> "Saved" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    ' For example, a selected row whose UOM Id is 15 makes this update target ID
                    ' 15.
                    If Not drCurrent Is Nothing Then objUOMTbl.intUOMID = CInt(drCurrent("UOM Id"))

                    objUOM.AddUpdateRow(objUOMTbl)
                    Dim UpdateRet As String

                    UpdateRet = objUOM.Update()

                    ' "Rollback" is read as a failed update and "NoRow" as nothing updated. Both
                    ' keep the form open, and any other answer is a success.
                    If UpdateRet = "Rollback" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "NoRow" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                ' Extra information for units of measure is handled under the "UOM" key.
                CustomInfoOperation("UOM")

            ' Item category record. Updates are keyed by the list's "Item Category ID" column. A
            ' successful insert may also request a custom sequence.
            Case "clsItemCategory"
                Dim objItemCategory As clsItemCategory

                objItemCategory = New clsItemCategory(GConnection)

                Dim objItemCategoryTbl As clsItemCategory.ItemCategoryTable
                objItemCategoryTbl.strCode = txtCode.Text.Trim()
                objItemCategoryTbl.strDesc = txtDesc.Text.Trim()
                objItemCategoryTbl.intStatusID = 1
                ' The company comes from GCompanyID and status is fixed at 1, as for the other
                ' entities that set intCompanyID.
                objItemCategoryTbl.intCompanyID = GCompanyID
                'Reserve Col
                objItemCategoryTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                objItemCategoryTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                objItemCategoryTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                objItemCategoryTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                objItemCategoryTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                objItemCategoryTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                objItemCategoryTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                objItemCategoryTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                objItemCategoryTbl.bReserveCol9 = reserve_col9.Checked
                objItemCategoryTbl.bReserveCol10 = reserve_col10.Checked
                ' Empty date editors give empty strings, and otherwise dates are formatted with
                ' gdtmShortFormat.
                If (reserve_col11.EditValue Is Nothing) Then
                    objItemCategoryTbl.dtReserveCol11 = String.Empty
                Else
                    objItemCategoryTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    objItemCategoryTbl.dtReserveCol12 = String.Empty
                Else
                    objItemCategoryTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                objItemCategoryTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                objItemCategoryTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                objItemCategoryTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim

                If strMode = "Add" Or strMode = "Copy" Then


                    ' AddInsertRow hands the new row over before Save is called on the same
                    ' instance.
                    objItemCategory.AddInsertRow(objItemCategoryTbl)
                    ' Only a Save answer of exactly "OK" counts as a successful insert.
                    If objItemCategory.Save <> "OK" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)


                    ' Reached only after a successful insert. The sequence step runs when
                    ' gsNoSequence, trimmed and upper-cased, equals "D", so " d " also qualifies.
                    ' It passes the connection, the flag and the company to
                    ' clsCreateCustomSequece.
                    If gsNoSequence.ToUpper().Trim.Equals("D") Then
                        Dim objMenu As clsCreateCustomSequece
                        objMenu = New clsCreateCustomSequece(GConnection, gsNoSequence, GCompanyID)
                        ' A False result shows the sequence-creation error but does not exit. The
                        ' category is already saved, so the handler still refreshes the list and
                        ' closes the form.
                        If objMenu.IsCustomSequenceCreated() = False Then
                            XtraMessageBox.Show(MyClass.LookAndFeel, Msg_GENERAL_CREATE_SEQ_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        ' The reference is dropped once the check is done, and nothing later in
                        ' the handler uses it.
                        objMenu = Nothing
                    End If

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    ' When drCurrent is Nothing, the ID field keeps the structure's default value.
                    If Not drCurrent Is Nothing Then objItemCategoryTbl.intItemCategoryID = CInt(drCurrent("Item Category ID"))

                    objItemCategory.AddModifiedRow(objItemCategoryTbl)
                    Dim UpdateRet As String

                    UpdateRet = objItemCategory.Update()

                    ' "BadCon" shows the failure message. An answer of "OK" from this class's
                    ' Update shows the no-record-updated message and exits. Any other text is
                    ' reported as saved; for example, "Done" reaches the success message.
                    If UpdateRet = "BadCon" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "OK" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            ' Item group record. Updates are keyed by the list's "Item Group ID" column, and the
            ' outcome is read through its own strings.
            Case "clsItemGroup"
                Dim objItemGroup As clsItemGroup

                objItemGroup = New clsItemGroup(GConnection)

                Dim objItemGroupTbl As clsItemGroup.ItemGroupTable
                objItemGroupTbl.strCode = txtCode.Text.Trim()
                objItemGroupTbl.strDesc = txtDesc.Text.Trim()
                objItemGroupTbl.intStatusID = 1
                ' The company comes from GCompanyID and status is fixed at 1.
                objItemGroupTbl.intCompanyID = GCompanyID
                'Reserve Col
                objItemGroupTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                objItemGroupTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                objItemGroupTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                objItemGroupTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                objItemGroupTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                objItemGroupTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                objItemGroupTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                objItemGroupTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                objItemGroupTbl.bReserveCol9 = reserve_col9.Checked
                objItemGroupTbl.bReserveCol10 = reserve_col10.Checked
                ' Empty date editors give empty strings, and otherwise dates are formatted with
                ' gdtmShortFormat.
                If (reserve_col11.EditValue Is Nothing) Then
                    objItemGroupTbl.dtReserveCol11 = String.Empty
                Else
                    objItemGroupTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    objItemGroupTbl.dtReserveCol12 = String.Empty
                Else
                    objItemGroupTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                objItemGroupTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                objItemGroupTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                objItemGroupTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim

                If strMode = "Add" Or strMode = "Copy" Then


                    objItemGroup.AddInsertRow(objItemGroupTbl)
                    ' Only a Save answer of exactly "Success" counts as a successful insert.
                    If objItemGroup.Save <> "Success" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    If Not drCurrent Is Nothing Then objItemGroupTbl.intItemGroupID = CInt(drCurrent("Item Group ID"))

                    ' AddModifiedRow hands the edited row over before Update is called.
                    objItemGroup.AddModifiedRow(objItemGroupTbl)
                    Dim UpdateRet As String

                    UpdateRet = objItemGroup.Update()

                    ' "Fail" shows the failure message and "OK" shows the no-record-updated
                    ' message, and both exit. Every other answer falls through to the success
                    ' message.
                    If UpdateRet = "Fail" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "OK" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            ' Shipping method record. The company goes into IntCompany rather than intCompanyID,
            ' and updates are keyed by the list's "shipping_method_id" column.
            Case "clsShippingMethod"
                Dim objShippingMethod As clsShippingMethod

                objShippingMethod = New clsShippingMethod(GConnection)

                Dim objShippingMethodTbl As clsShippingMethod.ShippingMethodTable
                objShippingMethodTbl.intStatusID = 1
                objShippingMethodTbl.strCode = txtCode.Text.Trim()
                objShippingMethodTbl.strDesc = txtDesc.Text.Trim()

                'Reserve Col
                objShippingMethodTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                objShippingMethodTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                objShippingMethodTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                objShippingMethodTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                objShippingMethodTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                objShippingMethodTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                objShippingMethodTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                objShippingMethodTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                objShippingMethodTbl.bReserveCol9 = reserve_col9.Checked
                objShippingMethodTbl.bReserveCol10 = reserve_col10.Checked
                ' Empty date editors give empty strings, and otherwise dates are formatted with
                ' gdtmShortFormat.
                If (reserve_col11.EditValue Is Nothing) Then
                    objShippingMethodTbl.dtReserveCol11 = String.Empty
                Else
                    objShippingMethodTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    objShippingMethodTbl.dtReserveCol12 = String.Empty
                Else
                    objShippingMethodTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                objShippingMethodTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                objShippingMethodTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                objShippingMethodTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim
                ' The company is set after the reserve columns. Its position in this list has no
                ' effect, because it is a separate field filled before the row is handed over.
                objShippingMethodTbl.IntCompany = GCompanyID

                If strMode = "Add" Or strMode = "Copy" Then

                    objShippingMethod.AddInsertRow(objShippingMethodTbl)
                    ' The insert counts as successful only when Save returns exactly
                    ' "eSC_SaveSuccessful".
                    If objShippingMethod.Save <> "eSC_SaveSuccessful" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    ' For example, a selected row whose shipping_method_id is 3 makes this update
                    ' target ID 3.
                    If Not drCurrent Is Nothing Then objShippingMethodTbl.intShippingMethodID = CInt(drCurrent("shipping_method_id"))

                    objShippingMethod.AddModifiedRow(objShippingMethodTbl)
                    Dim UpdateRet As String

                    UpdateRet = objShippingMethod.Update()

                    ' "eSC_PleaseResumeLater" is treated as a failed update and "eSC_NoChange" as
                    ' nothing to update. For example, an answer of "eSC_NoChange" shows the
                    ' no-record message and leaves the form open.
                    If UpdateRet = "eSC_PleaseResumeLater" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "eSC_NoChange" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                ' Extra information for shipping methods is handled under the "ShippingMethod"
                ' key.
                CustomInfoOperation("ShippingMethod")

            ' Shipping term record. The company goes into IntCompany, updates are keyed by
            ' "shipping_term_id", and the local names use "ShipmentTerm".
            Case "clsShippingTerm"

                Dim objShipmentTerm As clsShippingTerm

                objShipmentTerm = New clsShippingTerm(GConnection)

                Dim objShipmentTermTbl As clsShippingTerm.ShippingTermTable
                objShipmentTermTbl.intStatusID = 1
                objShipmentTermTbl.strCode = txtCode.Text.Trim()
                objShipmentTermTbl.strDesc = txtDesc.Text.Trim()
                'Reserve Col
                objShipmentTermTbl.StrReserveCol1 = reserve_col1.Text.ToString().Trim
                objShipmentTermTbl.StrReserveCol2 = reserve_col2.Text.ToString().Trim
                objShipmentTermTbl.StrReserveCol3 = reserve_col3.Text.ToString().Trim
                objShipmentTermTbl.StrReserveCol4 = reserve_col4.Text.ToString().Trim
                objShipmentTermTbl.StrReserveCol5 = reserve_col5.Text.ToString().Trim
                objShipmentTermTbl.StrReserveCol6 = reserve_col6.Text.ToString().Trim
                objShipmentTermTbl.StrReserveCol7 = reserve_col7.Text.ToString().Trim
                objShipmentTermTbl.StrReserveCol8 = reserve_col8.Text.ToString().Trim
                objShipmentTermTbl.bReserveCol9 = reserve_col9.Checked
                objShipmentTermTbl.bReserveCol10 = reserve_col10.Checked
                ' Empty date editors give empty strings, and otherwise dates are formatted with
                ' gdtmShortFormat.
                If (reserve_col11.EditValue Is Nothing) Then
                    objShipmentTermTbl.dtReserveCol11 = String.Empty
                Else
                    objShipmentTermTbl.dtReserveCol11 = Format(reserve_col11.DateTime, gdtmShortFormat)
                End If
                If reserve_col12.EditValue Is Nothing Then
                    objShipmentTermTbl.dtReserveCol12 = String.Empty
                Else
                    objShipmentTermTbl.dtReserveCol12 = Format(reserve_col12.DateTime, gdtmShortFormat)
                End If
                objShipmentTermTbl.StrReserveCol13 = Convert.ToDouble(reserve_col13.Value)
                objShipmentTermTbl.StrReserveCol14 = Convert.ToDouble(reserve_col14.Value)
                objShipmentTermTbl.StrReserveCol15 = reserve_col15.Text.ToString().Trim
                ' The company is set in IntCompany, as in the shipping method case.
                objShipmentTermTbl.IntCompany = GCompanyID

                If strMode = "Add" Or strMode = "Copy" Then


                    objShipmentTerm.AddInsertRow(objShipmentTermTbl)
                    ' Only a Save answer of exactly "TR_OK" counts as a successful insert.
                    If objShipmentTerm.Save <> "TR_OK" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf strMode = "Edit" Or strMode = "View" Then

                    ' When drCurrent is Nothing, the ID field keeps the structure's default value.
                    If Not drCurrent Is Nothing Then objShipmentTermTbl.intShippingTermID = CInt(drCurrent("shipping_term_id"))

                    objShipmentTerm.AddModifiedRow(objShipmentTermTbl)
                    Dim UpdateRet As String

                    UpdateRet = objShipmentTerm.Update()

                    ' A failure is recognised only by this full sentence, so any change to that
                    ' wording in the class would send failures to the success message. An answer
                    ' of "OK" shows the no-record-updated message, and any other answer is a
                    ' success.
                    If UpdateRet = "Problems writing to Database, Please contact your Administrator." Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_FAILED, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf UpdateRet = "OK" Then
                        XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_NO_RECORD_UPDATE, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(MyClass.LookAndFeel, Msg_COM_SAVE_OK, Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
                ' Extra information for shipping terms is handled under the "ShippingTerm" key.
                CustomInfoOperation("ShippingTerm")

        End Select
        ' Reached only by paths that did not exit early. RefreshDataListView runs while the form
        ' is still open, and then Close ends the editor.
        RefreshDataListView()
        Me.Close()
    End Sub

End Class
