' Builds, at run time, the editors for the storage form's configurable fields from a
' field-definition DataSet and parks each one as a hidden item of LayoutControlINCustom, from
' which the layout customization form can bring it into view. CreateRuntimeCustomizeControl loads
' the definitions into dsINCustomFields and calls CreateCustomFieldControl once per live row; the
' item ID picks the editor kind and, for lookup objects, the field name picks a lookup, a combo
' box or a text box. Typed lookup entries that are not in the list reach
' LookupEdit_ProcessNewValue, which can add them to dsTxnTypeLookup and save them. On load,
' SetDefaultFieldValues finds editors and definition rows by name, so it only has something to act
' on after the editors and the DataSet have been built.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.Resources

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Field definitions loaded by CreateRuntimeCustomizeControl; it stays Nothing until that load
    ''' runs, and SetDefaultFieldValues later edits rows of its first table in memory.
    ''' </summary>
    Dim dsINCustomFields As DataSet
    ''' <summary>
    ''' Shown as text in the LastLevel editor, read only at the moment that editor is created.
    ''' </summary>
    Dim intLastLevel As Integer
    ''' <summary>
    ''' Shown as text in the ID editor, read only at the moment that editor is created.
    ''' </summary>
    Dim intPrimaryID As Integer
    ''' <summary>
    ''' Source for the transaction-type lookup; its first table needs DisplayCode and TxnDesc
    ''' columns, and LookupEdit_ProcessNewValue appends rows to it.
    ''' </summary>
    Dim dsTxnTypeLookup As DataSet
    ''' <summary>
    ''' Source for the Level 1 lookup, bound once when that editor is built.
    ''' </summary>
    Dim dsLevel1Lookup As DataSet

    ''' <summary>
    ''' Creates one editor and its captioned layout item for a field definition. _ItemID selects the
    ''' editor kind; an ID that matches no case adds nothing, because the layout item is only added
    ''' inside a case. The editor's Name is set to _FieldName, which is how GetControlByName finds
    ''' it later. The caption is the localized name plus a colon, drawn in the compulsory style when
    ''' _IsCompulsaryField is True.
    ''' </summary>
    Private Sub CreateCustomFieldControl(ByVal _ItemID As String, ByVal _FieldName As String, ByVal _LocalizeFieldName As String, ByVal _IsCompulsaryField As Boolean)
        ' A new font is made for each call and shared by the editor and its caption.
        Dim _Font As New System.Drawing.Font(gc_Form_Font, 10.25, System.Drawing.FontStyle.Regular)
        Dim _LayoutControlItem As New LayoutControlItem
        Select Case _ItemID
            Case clsINListCustomReportDtl.FieldSet.LookupObject
                ' Adding to HiddenItems keeps the field out of the visible layout until the user
                ' drags it in from the customization form.
                Me.LayoutControlINCustom.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {_LayoutControlItem})
                If _FieldName = clsSrTxnType.FieldSet.TxnCode Then
                    'Transaction Type
                    Dim _DispItemLookupEdit As New LookUpEdit
                    _DispItemLookupEdit.Font = _Font
                    _DispItemLookupEdit.Name = _FieldName
                    ' dsTxnTypeLookup must already be loaded with at least one table before fields are
                    ' built. Otherwise Tables(0) throws.
                    _DispItemLookupEdit.Properties.DataSource = dsTxnTypeLookup.Tables(0)
                    _DispItemLookupEdit.Properties.DisplayMember = clsSrTxnType.FieldSet.DisplayCode
                    ' Value and display both use DisplayCode, so EditValue is the visible code
                    ' text itself rather than an ID.
                    _DispItemLookupEdit.Properties.ValueMember = clsSrTxnType.FieldSet.DisplayCode
                    _DispItemLookupEdit.Properties.NullText = String.Empty
                    _DispItemLookupEdit.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                    ' With a Standard text style the user can type freely; text that matches no
                    ' list row raises ProcessNewValue, which LookupEdit_ProcessNewValue handles.
                    _DispItemLookupEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
                    ' PopulateColumns builds one popup column for each column of the bound table.
                    _DispItemLookupEdit.Properties.PopulateColumns()
                    Call DeactivateLookupEdit(_DispItemLookupEdit)
                    AddHandler _DispItemLookupEdit.Enter, AddressOf CustomField_Enter
                    AddHandler _DispItemLookupEdit.KeyPress, AddressOf CustomField_KeyPress
                    AddHandler _DispItemLookupEdit.Validated, AddressOf CustomField_Validated
                    AddHandler _DispItemLookupEdit.ProcessNewValue, AddressOf LookupEdit_ProcessNewValue
                    ' This branch leaves the layout item's Name at its default, while the other
                    ' branches set it to the localized field name.
                    _LayoutControlItem.Control = _DispItemLookupEdit
                    _LayoutControlItem.Text = eCrit_CS.GetLocalizeText(_LocalizeFieldName) + ":"
                    Call OperationCommon.DrawCompulsaryFieldColor(_LayoutControlItem, _IsCompulsaryField)
                    _LayoutControlItem.AppearanceItemCaption.Font = _Font
                    _LayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                ElseIf _FieldName = clsSrTxnType.FieldSet.ReserveCol11 Then
                    'Level 1
                    Dim _OBjDV_INTblLevel As LookUpEdit
                    _OBjDV_INTblLevel = New LookUpEdit
                    _OBjDV_INTblLevel.Font = _Font
                    _OBjDV_INTblLevel.Name = _FieldName
                    ' dsLevel1Lookup must already be loaded and have LookupDesc and LookupCode
                    ' columns.
                    _OBjDV_INTblLevel.Properties.DataSource = dsLevel1Lookup.Tables(0)
                    _OBjDV_INTblLevel.Properties.DisplayMember = "LookupDesc"
                    ' Here the user sees LookupDesc while EditValue holds LookupCode, unlike the
                    ' transaction-type lookup.
                    _OBjDV_INTblLevel.Properties.ValueMember = "LookupCode"
                    _OBjDV_INTblLevel.Properties.NullText = String.Empty
                    _OBjDV_INTblLevel.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
                    _OBjDV_INTblLevel.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
                    _OBjDV_INTblLevel.Properties.PopulateColumns()
                    Call DeactivateLookupEdit(_OBjDV_INTblLevel)
                    AddHandler _OBjDV_INTblLevel.KeyPress, AddressOf CustomField_KeyPress
                    AddHandler _OBjDV_INTblLevel.Validated, AddressOf CustomField_Validated
                    ' Typed Level 1 values also reach LookupEdit_ProcessNewValue, whose Select
                    ' Case has no branch for this name, so answering Yes there adds no row.
                    AddHandler _OBjDV_INTblLevel.ProcessNewValue, AddressOf LookupEdit_ProcessNewValue
                    _LayoutControlItem.Control = _OBjDV_INTblLevel
                    _LayoutControlItem.Name = _LocalizeFieldName
                    _LayoutControlItem.Text = eCrit_CS.GetLocalizeText(_LocalizeFieldName) + ":"
                    Call OperationCommon.DrawCompulsaryFieldColor(_LayoutControlItem, _IsCompulsaryField)
                    _LayoutControlItem.AppearanceItemCaption.Font = _Font
                    _LayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                ElseIf _FieldName = clsSrTxnType.FieldSet.ReserveCol1 Or _
                _FieldName = clsSrTxnType.FieldSet.ReserveCol2 Or _
                _FieldName = clsSrTxnType.FieldSet.ReserveCol3 Or _
                _FieldName = clsSrTxnType.FieldSet.ReserveCol4 Or _
                _FieldName = clsSrTxnType.FieldSet.ReserveCol5 Or _
                _FieldName = clsSrTxnType.FieldSet.ReserveCol10 Then
                    '1T
                    Dim _comBoBoxEdit As New ComboBoxEdit
                    _comBoBoxEdit.Font = _Font
                    _comBoBoxEdit.Name = _FieldName
                    'Customize
                    _comBoBoxEdit.Tag = False
                    AddHandler _comBoBoxEdit.KeyPress, AddressOf CustomField_KeyPress
                    AddHandler _comBoBoxEdit.Validated, AddressOf CustomField_Validated
                    ' EditValueChanging and MouseClick handlers are attached only to these
                    ' reserve-column combo boxes.
                    AddHandler _comBoBoxEdit.EditValueChanging, AddressOf CustomField_EditValueChanging
                    AddHandler _comBoBoxEdit.MouseClick, AddressOf CustomField_MouseClick
                    _LayoutControlItem.Control = _comBoBoxEdit
                    _LayoutControlItem.Name = _LocalizeFieldName
                    _LayoutControlItem.Text = eCrit_CS.GetLocalizeText(_LocalizeFieldName) + ":"
                    Call OperationCommon.DrawCompulsaryFieldColor(_LayoutControlItem, _IsCompulsaryField)
                    _LayoutControlItem.AppearanceItemCaption.Font = _Font
                    _LayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Else
                    'Name
                    Dim _TextEdit As New TextEdit
                    _TextEdit.Name = _FieldName
                    _TextEdit.Font = _Font
                    AddHandler _TextEdit.KeyPress, AddressOf CustomField_KeyPress
                    AddHandler _TextEdit.Validated, AddressOf CustomField_Validated
                    _LayoutControlItem.Control = _TextEdit
                    _LayoutControlItem.Name = _LocalizeFieldName
                    _LayoutControlItem.Text = eCrit_CS.GetLocalizeText(_LocalizeFieldName) + ":"
                    Call OperationCommon.DrawCompulsaryFieldColor(_LayoutControlItem, _IsCompulsaryField)
                    _LayoutControlItem.AppearanceItemCaption.Font = _Font
                    _LayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                End If
            Case clsINListCustomReportDtl.FieldSet.LookupDate
                Me.LayoutControlINCustom.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {_LayoutControlItem})
                Dim _DateEdit As New DateEdit
                _DateEdit.Font = _Font
                _DateEdit.Name = _FieldName
                ' Starting at Nothing leaves the date blank instead of showing a default date.
                _DateEdit.EditValue = Nothing
                FormatDateField(_DateEdit)
                AddHandler _DateEdit.KeyPress, AddressOf CustomField_KeyPress
                AddHandler _DateEdit.Validated, AddressOf CustomField_Validated
                _LayoutControlItem.Control = _DateEdit
                _LayoutControlItem.Name = _LocalizeFieldName
                _LayoutControlItem.Text = eCrit_CS.GetLocalizeText(_LocalizeFieldName) + ":"
                Call OperationCommon.DrawCompulsaryFieldColor(_LayoutControlItem, _IsCompulsaryField)
                _LayoutControlItem.AppearanceItemCaption.Font = _Font
                _LayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            Case clsINListCustomReportDtl.FieldSet.LookupCheckBox
                Call Me.LayoutControlINCustom.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {_LayoutControlItem})
                Dim _CheckEdit As New CheckEdit
                _CheckEdit.Name = _FieldName
                _CheckEdit.Font = _Font
                AddHandler _CheckEdit.KeyPress, AddressOf CustomField_KeyPress
                AddHandler _CheckEdit.Validated, AddressOf CustomField_Validated
                _LayoutControlItem.Control = _CheckEdit
                _LayoutControlItem.Name = _LocalizeFieldName
                _LayoutControlItem.Text = eCrit_CS.GetLocalizeText(_LocalizeFieldName) + ":"
                Call OperationCommon.DrawCompulsaryFieldColor(_LayoutControlItem, _IsCompulsaryField)
                _LayoutControlItem.AppearanceItemCaption.Font = _Font
                _LayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            Case clsINListCustomReportDtl.FieldSet.LookupNumber
                Call Me.LayoutControlINCustom.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {_LayoutControlItem})
                Dim _SpinEdit As New SpinEdit
                _SpinEdit.Name = _FieldName
                _SpinEdit.Font = _Font
                AddHandler _SpinEdit.KeyPress, AddressOf CustomField_KeyPress
                AddHandler _SpinEdit.Validated, AddressOf CustomField_Validated
                _LayoutControlItem.Control = _SpinEdit
                _LayoutControlItem.Name = _LocalizeFieldName
                _LayoutControlItem.Text = eCrit_CS.GetLocalizeText(_LocalizeFieldName) + ":"
                Call OperationCommon.DrawCompulsaryFieldColor(_LayoutControlItem, _IsCompulsaryField)
                _LayoutControlItem.AppearanceItemCaption.Font = _Font
                _LayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        End Select
    End Sub

    Private Sub LookupEdit_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' An empty entry returns without setting e.Handled, so no prompt appears and the editor
        ' keeps its default handling.
        If e.DisplayValue.ToString = String.Empty Then
            Exit Sub
        End If
        ' The prompt places the typed text between two resource strings; only Yes adds the value.
        If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & e.DisplayValue.ToString & My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Select Case TryCast(sender, LookUpEdit).Name
                Case clsSrTxnType.FieldSet.TxnCode
                    ' The row goes into the cached lookup table first, so the editor can select it
                    ' once Handled is set.
                    Dim _NewRow As DataRow = dsTxnTypeLookup.Tables(0).NewRow
                    _NewRow.Item(clsSrTxnType.FieldSet.DisplayCode) = e.DisplayValue.ToString
                    _NewRow.Item(clsSrTxnType.FieldSet.TxnDesc) = e.DisplayValue.ToString
                    dsTxnTypeLookup.Tables(0).Rows.Add(_NewRow)
                    ' AcceptChanges marks the new row as Unchanged, so the cached table does not
                    ' report it as a pending change.
                    dsTxnTypeLookup.Tables(0).AcceptChanges()
                    'New
                    Dim _savSrTxnType As clsSrTxnType.SrTxnTypeTable
                    Dim objSrTxnType As New clsSrTxnType(_MasterUser)
                    ' The saved record stores FormatCodeText's result, while the cached row keeps
                    ' the raw typed text in both DisplayCode and TxnDesc.
                    _savSrTxnType.strCode = FormatCodeText(e.DisplayValue.ToString)
                    _savSrTxnType.strDesc = FormatCodeText(e.DisplayValue.ToString)
                    _savSrTxnType.intCompanyID = _CompanyID
                    ' Both reserve columns are saved as empty strings, and the record is saved as
                    ' active for the current company.
                    _savSrTxnType.dtReserveCol11 = String.Empty
                    _savSrTxnType.dtReserveCol12 = String.Empty
                    _savSrTxnType.intStatusID = gc_RecStatus.ACTIVE
                    objSrTxnType.AddRow(_savSrTxnType)
                    objSrTxnType.Save()
                    _NewRow = Nothing
            End Select
            ' Handled = True tells the editor the new value was accepted; this happens for every
            ' Yes, including editor names with no Case branch.
            e.Handled = True
        Else
            ' On No the value is rejected, focus returns to the editor, and its value is reset to
            ' an empty string.
            e.Handled = False
            TryCast(sender, LookUpEdit).Focus()
            TryCast(sender, LookUpEdit).EditValue = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Removes all items from the four layout groups.
    ''' </summary>
    Public Sub ClearGroupLayout()
        Me.LayoutControlGroup1.Clear()
        Me.LayoutControlGroup2.Clear()
        Me.LayoutControlGroup4.Clear()
        Me.LayoutControlGroupFloorMap.Clear()
    End Sub

    ''' <summary>
    ''' Points the customization form's save and restore dialogs at the Logs folder under _AppPath,
    ''' then builds editors from the field definitions. The ID and LastLevel editors are added
    ''' afterwards only when no control of their name exists, so a definition row with that name
    ''' takes precedence and a repeated call does not add a second copy of either.
    ''' </summary>
    Public Sub CreateRuntimeCustomizeControl()
        Me.LayoutControlINCustom.OptionsCustomizationForm.DefaultRestoreDirectory = _AppPath & "\Logs\"
        Me.LayoutControlINCustom.OptionsCustomizationForm.DefaultSaveDirectory = _AppPath & "\Logs\"
        Me.LayoutControlINCustom.OptionsCustomizationForm.ShowPropertyGrid = True
        Dim _Font As New System.Drawing.Font(gc_Form_Font, 10.25, System.Drawing.FontStyle.Regular)
        '----------------------------------------------------------------------
        ' Generate Field here
        '----------------------------------------------------------------------
        dsINCustomFields = Common.LookupINField(_MasterUser.DBConnection, _CompanyID, False, False, True)
        Dim _FieldRow As DataRow
        ' Only the table named by clsINColumnTable.GetTableName is iterated here, whereas
        ' SetDefaultFieldValues reads Tables(0).
        For Each _FieldRow In dsINCustomFields.Tables(clsINColumnTable.GetTableName).Rows
            ' Deleted rows are skipped because reading their items throws
            ' DeletedRowInaccessibleException.
            If _FieldRow.RowState <> DataRowState.Deleted Then
                ' Each row must supply ItemID, FieldName, LocalizeFieldName and an IsCompulsary
                ' value convertible to Boolean; a DBNull in that last column makes CType throw.
                Call CreateCustomFieldControl(_FieldRow.Item(clsINTmpltCustomDetails.FieldSet.ItemID).ToString, _FieldRow.Item(clsINTmpltCustomDetails.FieldSet.FieldName).ToString, _FieldRow.Item(clsINTmplt.FieldSet.LocalizeFieldName).ToString, CType(_FieldRow.Item(clsINTmplt.FieldSet.IsCompulsary), Boolean))
            End If
            _FieldRow = Nothing
        Next
        ' The check uses strCode, the same name given to the editor below, while the layout item
        ' is named PrimaryID.
        If Me.LayoutControlINCustom.GetControlByName(clsSrTxnType.FieldSet.strCode) Is Nothing Then
            'ID
            Dim _layoutItem As New DevExpress.XtraLayout.LayoutControlItem
            Me.LayoutControlINCustom.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {_layoutItem})
            Dim _TextEdit As New TextEdit
            _TextEdit.Name = clsSrTxnType.FieldSet.strCode
            _TextEdit.Font = _Font
            ' The Integer in intPrimaryID is converted to text for the editor.
            _TextEdit.Text = intPrimaryID
            AddHandler _TextEdit.KeyPress, AddressOf CustomField_KeyPress
            AddHandler _TextEdit.Validated, AddressOf CustomField_Validated
            AddHandler _TextEdit.Enter, AddressOf CustomField_Enter
            _layoutItem.Control = _TextEdit
            _layoutItem.Name = clsSrTxnType.FieldSet.PrimaryID
            ' Unlike the custom field captions, these two captions get no trailing colon and no
            ' compulsory styling.
            _layoutItem.Text = eCrit_CS.GetLocalizeText(clsSrTxnType.FieldSet.PrimaryID)
            _layoutItem.AppearanceItemCaption.Font = _Font
            _layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        End If

        ' The same rule applies to LastLevel: it is created only if no control of that name exists
        ' yet, and it shows intLastLevel as text.
        If Me.LayoutControlINCustom.GetControlByName(clsSrStorage.FieldSet.LastLevel) Is Nothing Then
            'ID
            Dim _layoutItem As New LayoutControlItem(Me.LayoutControlGroupFloorMap)
            ' The item was created with LayoutControlGroupFloorMap as its parent and is then also
            ' placed among the hidden items.
            Me.LayoutControlINCustom.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {_layoutItem})
            Dim _TextEdit As New TextEdit
            _TextEdit.Name = clsSrStorage.FieldSet.LastLevel
            _TextEdit.Font = _Font
            _TextEdit.Text = intLastLevel
            AddHandler _TextEdit.KeyPress, AddressOf CustomField_KeyPress
            AddHandler _TextEdit.Validated, AddressOf CustomField_Validated
            AddHandler _TextEdit.Enter, AddressOf CustomField_Enter
            _layoutItem.Control = _TextEdit
            ' The editor is named LastLevel, but its layout item and caption use the IsLast name.
            _layoutItem.Name = clsSrStorage.FieldSet.IsLast
            _layoutItem.Text = eCrit_CS.GetLocalizeText(clsSrStorage.FieldSet.IsLast)
            _layoutItem.AppearanceItemCaption.Font = _Font
            _layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        End If
    End Sub

    ''' <summary>
    ''' It has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub XtraFrmStorage_ApplySkin(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Common.ApplyDefaultSkin(Me)
    End Sub

    Private Sub XtraFrmStorage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults need the editors and definitions to exist; if CreateRuntimeCustomizeControl has
        ' not run, both lookups find nothing and no default is set.
        Call SetDefaultFieldValues()
        ' LocationMap is sized to the primary screen's full bounds rather than to the form, so it
        ' can extend past the visible form.
        LocationMap.Size = New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        LayoutControlINCustom.Focus()
    End Sub

    Private Sub SetDefaultFieldValues()
        ' The document-number editor must be a LookUpEdit; any other editor type makes TryCast
        ' return Nothing, and the assignment then throws NullReferenceException.
        If Me.LayoutControlINCustom.GetControlByName(clsSrTxnDtl.FieldSet.DocNoName) IsNot Nothing Then
            TryCast(Me.LayoutControlINCustom.GetControlByName(clsSrTxnDtl.FieldSet.DocNoName), DevExpress.XtraEditors.LookUpEdit).EditValue = My.Settings.Default_IN_OPE
        End If
        ' The guard turns the method into a no-op when the definitions are not loaded or their
        ' first table is empty.
        If dsINCustomFields IsNot Nothing AndAlso dsINCustomFields.Tables.Count > 0 AndAlso dsINCustomFields.Tables(0).Rows.Count > 0 Then
            ' Builds a filter of the form FieldName = 'value' that selects every definition row
            ' whose field name is the location field.
            Dim drLocationData() As DataRow = dsINCustomFields.Tables(0).Select(clsINTmpltCustomDetails.FieldSet.FieldName & " = '" & clsSrTxnDtl.FieldSet.LocationName & "'")
            If drLocationData.Length > 0 Then
                For Each drow As DataRow In drLocationData
                    ' This changes the cached rows of dsINCustomFields in memory only; nothing is saved
                    ' here.
                    drow.Item(clsSrTxnDtl.FieldSet.TargetLocation) = _LocationID
                    ' Clearing drow only resets the loop variable; the row stays in the table with
                    ' its new value.
                    drow = Nothing
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts an EPC code to an item code with OperationCommon.GetItemCodeFromEPC and selects
    ''' that code in ItemLookupEdit.
    ''' </summary>
    Private Sub SelectItemByEPC(ByVal code As String)
        Dim itemcode As String = OperationCommon.GetItemCodeFromEPC(code)
        ItemLookupEdit.EditValue = itemcode
    End Sub

End Class
