' Builds the optional search criteria editors for the retrieve form at run time, and fills an
' empty task-code lookup with a default during validation.
' CreateRuntimeCustomizeControlForAdvancedSearch reads the configured field list and picks an
' editor for each field from its data type. Each editor goes into a layout item that is parked
' among the layout control's hidden items, and all of them share the same key-press and validation
' handlers. Two fixed fields are then added unless a control with that name already exists. The
' lookup editors take their rows from the two DataSet fields, so both must be loaded before the
' builder runs.
Imports Chronos.EStockCard.Common
Imports Chronos.EStockCard.ClsMain
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Source rows for nvarchar fields flagged as lookups; only Tables(0) is bound, showing the
    ''' code-description column and returning the code column.
    ''' </summary>
    Private lookupEditDataSet As DataSet
    ''' <summary>
    ''' Source rows for nvarchar fields whose lookup type is the item type; only Tables(0) is bound,
    ''' showing the code-by-description column and returning the item code.
    ''' </summary>
    Private lookUpEdit_lookupedit As DataSet

    ''' <summary>
    ''' Creates one editor per usable configured field, then the two fixed ones. Nothing is placed
    ''' in the visible panel. Every item lands in HiddenItems, so it appears only in the
    ''' customization form list until the user drags it into the group.
    ''' </summary>
    Public Sub CreateRuntimeCustomizeControlForAdvancedSearch()
        ' Layouts saved from or restored through the customization form default to the INI folder
        ' under the application path, so a user's arrangement of criteria can be reloaded.
        Me.LayoutControlOUTSearchInfo.OptionsCustomizationForm.DefaultRestoreDirectory = gStrAppPath & csINIFileFolder
        Me.LayoutControlOUTSearchInfo.OptionsCustomizationForm.DefaultSaveDirectory = gStrAppPath & csINIFileFolder
        Me.LayoutControlOUTSearchInfo.OptionsCustomizationForm.ShowPropertyGrid = True
        ' A single font instance is shared by every editor and every caption built below.
        Dim fontEditor As New Font(csFontName, 10.25!, FontStyle.Regular)

        Dim layoutItem As DevExpress.XtraLayout.LayoutControlItem

        ' The field list is reloaded on every call and kept in dsINField, replacing any earlier
        ' result.
        dsINField = LookupINField(gDBConnection.DBConnection, gDBTransaction, False, False, True)

        For Each dr As DataRow In dsINField.Tables(csDataSetDefault).Rows
            ' Reading a column of a row in the Deleted state throws, so such rows must be skipped
            ' before any field value is touched.
            If dr.RowState <> DataRowState.Deleted Then
                ' These configured fields are skipped. The panel offers every other field plus
                ' the two fixed ones added after the loop.
                If dr(csDBFieldColumnTblField).ToString() <> csMoveDocNo AndAlso _
                   dr(csDBFieldColumnTblField).ToString() <> csCreateBranch AndAlso _
                   dr(csDBFieldColumnTblField).ToString() <> csCreateUser AndAlso _
                   dr(csDBFieldColumnTblField).ToString() <> csApproveBranch Then

                    ' Only the four data types handled below get an editor. A row of any other
                    ' type still has an item constructed, but it is given no control and is not
                    ' added to HiddenItems.
                    layoutItem = New DevExpress.XtraLayout.LayoutControlItem(Me.LayoutControlGroupSearchInfo)
                    Select Case dr(csDBFieldColumnDataType).ToString

                        Case csDBTypeNVarChar

                            ' The item is registered as hidden before its control is attached;
                            ' each Case below repeats this step.
                            Me.LayoutControlOUTSearchInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {(layoutItem)})
                            ' The by-lookup flag is tested first, so a field that also has the
                            ' item lookup type still gets the code lookup.
                            If dr(csDBFieldColumnByLookUp).ToString = csYes Then

                                Dim tcOUTOUTLU As New LookUpEdit
                                With tcOUTOUTLU
                                    .Font = fontEditor
                                    .Name = dr(csDBFieldColumnTblField).ToString
                                    ' DataSource must be set before PopulateColumns, because that
                                    ' call builds the popup columns from the bound table.
                                    .Properties.DataSource = lookupEditDataSet.Tables(0)
                                    .Properties.DisplayMember = csDBTypikal3CodeDesc
                                    .Properties.ValueMember = csDBTypikal3Code
                                    .Tag = csStringTaskLUCode
                                    .Properties.NullText = String.Empty
                                    ' A standard text style lets the user type freely while
                                    ' matching happens only in the popup. Typed text that is not
                                    ' in the list goes to GridViewLookupEdit_ProcessNewValue.
                                    .Properties.SearchMode = SearchMode.OnlyInPopup
                                    .Properties.TextEditStyle = TextEditStyles.Standard
                                    .Properties.PopulateColumns()
                                    SetControlForInitCaps(tcOUTOUTLU)
                                    AddHandler tcOUTOUTLU.KeyPress, AddressOf EnterKeyDown
                                    AddHandler tcOUTOUTLU.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                                    AddHandler tcOUTOUTLU.ProcessNewValue, AddressOf GridViewLookupEdit_ProcessNewValue
                                    layoutItem.Control = tcOUTOUTLU
                                    layoutItem.Name = dr(csDBFieldColumnTblField).ToString
                                    ' The caption is the localized field description plus a colon;
                                    ' a description that localizes to "Colour" gives "Colour:".
                                    layoutItem.Text = gClsLocalizer.GetLocalizeText(dr(csDBFieldColumnPropertyDesc).ToString) & ":"
                                    layoutItem.AppearanceItemCaption.Font = fontEditor
                                    layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                                End With

                            ElseIf dr(csDBFieldColumnLookUpType).ToString = csLookUpTypeItem Then

                                ' Item lookups are built like the code lookup above but bound to
                                ' the item table, with a different Tag constant.
                                Dim tcOUTOUTTE As New LookUpEdit
                                With tcOUTOUTTE
                                    .Name = dr(csDBFieldColumnTblField).ToString
                                    .Font = fontEditor
                                    .Tag = csStringTaskLookUp
                                    .Properties.DataSource = lookUpEdit_lookupedit.Tables(0)
                                    .Properties.DisplayMember = csDBItemCodeCodeByDesc
                                    .Properties.ValueMember = csDBItemCode
                                    .Properties.NullText = String.Empty
                                    .Properties.SearchMode = SearchMode.OnlyInPopup
                                    .Properties.TextEditStyle = TextEditStyles.Standard
                                    .Properties.PopulateColumns()
                                    SetControlForInitCaps(tcOUTOUTTE)
                                    AddHandler tcOUTOUTTE.KeyPress, AddressOf EnterKeyDown
                                    AddHandler tcOUTOUTTE.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                                    AddHandler tcOUTOUTTE.ProcessNewValue, AddressOf GridViewLookupEdit_ProcessNewValue
                                    layoutItem.Control = tcOUTOUTTE
                                    layoutItem.Name = dr(csDBFieldColumnTblField).ToString
                                    layoutItem.Text = gClsLocalizer.GetLocalizeText(dr(csDBFieldColumnPropertyDesc).ToString) & ":"
                                    layoutItem.AppearanceItemCaption.Font = fontEditor
                                    layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                                End With

                            Else

                                ' Any other nvarchar field falls back to free text with no popup
                                ' and no new-value handling.
                                Dim tcOUTTXT As New TextEdit
                                With tcOUTTXT
                                    .Name = dr(csDBFieldColumnTblField).ToString
                                    .Font = fontEditor
                                    .Tag = csStringdata
                                    AddHandler tcOUTTXT.KeyPress, AddressOf EnterKeyDown
                                    AddHandler tcOUTTXT.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                                    layoutItem.Control = tcOUTTXT
                                    layoutItem.Name = dr(csDBFieldColumnTblField).ToString
                                    layoutItem.Text = gClsLocalizer.GetLocalizeText(dr(csDBFieldColumnPropertyDesc).ToString) & ":"
                                    layoutItem.AppearanceItemCaption.Font = fontEditor
                                    layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                                End With

                            End If

                        Case csDBTypeDateTime

                            Me.LayoutControlOUTSearchInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {(layoutItem)})
                            Dim tcOUTDTE As New DateEdit
                            With tcOUTDTE
                                .Name = dr(csDBFieldColumnTblField).ToString
                                .Font = fontEditor
                                ' A cleared value makes the date start blank rather than showing a
                                ' default date.
                                .EditValue = Nothing
                                .Tag = csStringDate
                                ' The shared date settings are applied before the handlers are
                                ' attached and before the control is placed in its item.
                                SetControlDateEditSetting(tcOUTDTE)
                                AddHandler tcOUTDTE.KeyPress, AddressOf EnterKeyDown
                                AddHandler tcOUTDTE.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                                layoutItem.Control = tcOUTDTE
                                layoutItem.Name = dr(csDBFieldColumnTblField).ToString
                                layoutItem.Text = gClsLocalizer.GetLocalizeText(dr(csDBFieldColumnPropertyDesc).ToString) + ":"
                                layoutItem.AppearanceItemCaption.Font = fontEditor
                                layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                            End With

                        Case csDBTypeBit

                            Me.LayoutControlOUTSearchInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {(layoutItem)})
                            ' Bit fields become a check box tagged as boolean.
                            Dim tcOUTCHK As New CheckEdit
                            With tcOUTCHK
                                .Font = fontEditor
                                .Name = dr(csDBFieldColumnTblField).ToString
                                .Tag = csStringBoolean
                                AddHandler tcOUTCHK.KeyPress, AddressOf EnterKeyDown
                                AddHandler tcOUTCHK.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                                layoutItem.Control = tcOUTCHK
                                layoutItem.Name = dr(csDBFieldColumnTblField).ToString
                                layoutItem.Text = gClsLocalizer.GetLocalizeText(dr(csDBFieldColumnPropertyDesc).ToString) + ":"
                                layoutItem.AppearanceItemCaption.Font = fontEditor
                                layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                            End With

                        Case csDBTypeInt

                            Me.LayoutControlOUTSearchInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {(layoutItem)})
                            ' Int fields use a spin editor tagged as integer.
                            Dim tcOUTINT As New SpinEdit
                            With tcOUTINT
                                .Name = dr(csDBFieldColumnTblField).ToString
                                .Font = fontEditor
                                .Tag = csStringInt
                                AddHandler tcOUTINT.KeyPress, AddressOf EnterKeyDown
                                AddHandler tcOUTINT.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                                layoutItem.Control = tcOUTINT
                                layoutItem.Name = dr(csDBFieldColumnTblField).ToString
                                layoutItem.Text = gClsLocalizer.GetLocalizeText(dr(csDBFieldColumnPropertyDesc).ToString) + ":"
                                layoutItem.AppearanceItemCaption.Font = fontEditor
                                layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                            End With

                    End Select
                End If
            End If
        Next
        ' The name guard stops a duplicate when the configured list already produced a control
        ' with this name.
        If Me.LayoutControlOUTSearchInfo.GetControlByName(csDocUserField1) Is Nothing Then
            Dim layoutControlItemDocUserField1 As New DevExpress.XtraLayout.LayoutControlItem(Me.LayoutControlGroupSearchInfo)
            Me.LayoutControlOUTSearchInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {(layoutControlItemDocUserField1)})
            Dim tcOUTINT1 As New TextEdit
            With tcOUTINT1
                .Name = csDocUserField1
                .Font = fontEditor
                .Tag = csStringdata
                ' Unlike the other editors, this text box uses KeyPressIntData rather than
                ' EnterKeyDown for key presses.
                AddHandler tcOUTINT1.KeyPress, AddressOf KeyPressIntData
                AddHandler tcOUTINT1.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                layoutControlItemDocUserField1.Control = tcOUTINT1
                layoutControlItemDocUserField1.Name = csDocUserField1
                ' The fixed captions come straight from the localizer with no colon appended,
                ' unlike the configured fields.
                layoutControlItemDocUserField1.Text = gClsLocalizer.GetLocalizeText("InfoField")
                layoutControlItemDocUserField1.AppearanceItemCaption.Font = fontEditor
                layoutControlItemDocUserField1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            End With
        End If

        ' The purchase-order number field follows the same guard, so it is added at most once.
        If Me.LayoutControlOUTSearchInfo.GetControlByName(csPONo) Is Nothing Then
            Dim layoutControlItemPONo As New DevExpress.XtraLayout.LayoutControlItem(Me.LayoutControlGroupSearchInfo)
            Me.LayoutControlOUTSearchInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {(layoutControlItemPONo)})
            Dim tcOUTPOID As New ButtonEdit
            With tcOUTPOID
                .Name = csPONo
                .Font = fontEditor
                ' Enter moves focus on through the editor's own setting, in addition to the shared
                ' EnterKeyDown handler.
                .EnterMoveNextControl = True
                .Tag = csStringPODocNo
                AddHandler tcOUTPOID.KeyPress, AddressOf EnterKeyDown
                AddHandler tcOUTPOID.Validated, AddressOf ControlValidating_SearchInfoXtraUcControl
                ' Clicking the editor's button is routed to ButtonEdit_ButtonClick; only this
                ' fixed field has a button.
                AddHandler tcOUTPOID.ButtonClick, AddressOf ButtonEdit_ButtonClick
                layoutControlItemPONo.Control = tcOUTPOID
                layoutControlItemPONo.Name = csPONo
                layoutControlItemPONo.Text = gClsLocalizer.GetLocalizeText("PONo")
                layoutControlItemPONo.AppearanceItemCaption.Font = fontEditor
                layoutControlItemPONo.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            End With
        End If
    End Sub

    ''' <summary>
    ''' Gives an empty task-code lookup a default value. It acts only on a LookUpEdit named
    ''' csMoveTxnTaskCode whose value is Nothing or blank, and it leaves any filled value alone.
    ''' </summary>
    Private Sub LookUpEdit_Validating(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The exact type is compared, so a subclass of LookUpEdit also exits here.
        If Not sender.GetType Is GetType(LookUpEdit) Then Exit Sub
        If (CType(sender, LookUpEdit).EditValue Is Nothing) OrElse (CType(sender, LookUpEdit).EditValue.ToString.Trim = String.Empty) Then
            Dim tcLookup As LookUpEdit = CType(sender, LookUpEdit)
            Select Case tcLookup.Name
                Case csMoveTxnTaskCode
                    ' With no saved default, the user is asked first; answering No leaves the
                    ' field empty and the setting unchanged.
                    If My.Settings.Default_OUT_OPE.Trim = String.Empty Then
                        If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_RETRIEVE_NO_DEFAULT_OUT, My.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Dim sDefTaskOut As String = String.Empty
                            ' The assigned default comes back as a description. An empty or
                            ' Nothing result ends the routine without changing the field or the
                            ' setting.
                            sDefTaskOut = ClsAssignDefaultOperationTask.AssignDefaultOperationTask(csCdsPrtrCodeOut)
                            If Not sDefTaskOut Is Nothing AndAlso Not sDefTaskOut.Trim = String.Empty Then
                                ' The description is converted to the task code before it is
                                ' assigned, because the lookup's value is the code.
                                sDefTaskOut = GetTxnTaskCodeFromDesc(gDBConnection, gDBTransaction, sDefTaskOut, True)
                                CType(sender, LookUpEdit).EditValue = sDefTaskOut
                                ' The code is kept in the application setting, so later empty
                                ' validations take the branch below and apply it without asking.
                                My.Settings.Default_OUT_OPE = CType(sender, LookUpEdit).EditValue.ToString
                            End If
                        End If
                    Else
                        ' A saved default is applied directly without any prompt.
                        CType(sender, LookUpEdit).EditValue = My.Settings.Default_OUT_OPE
                    End If
            End Select
        End If
    End Sub
End Class
