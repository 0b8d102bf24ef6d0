' Builds editor controls at runtime for each customizable OUT field read from the database and
' parks each one, wrapped in a layout item, among the hidden items of LayoutControlOUTCustom,
' where the customization form offers it for placement. Every control and layout item is named
' after the field's database name. LoadComboValue and RemoveHiddenFieldForLayoutOnceLayoutReReload
' both find items by that name. Plain combo boxes start empty and fill their lists from a stored
' procedure the first time they are clicked or edited. After a layout is reloaded,
' RemoveHiddenFieldForLayoutOnceLayoutReReload strips the customize fields of a given screen out
' of that layout's hidden items.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports eStockCardCustomReport
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraWizard

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Members"
    ''' <summary>
    ''' dsCustomFieldOUT is filled by CreateRuntimeCustomizeControl. dsSite and dsCategory are not
    ''' assigned here, yet the lookup edits bind to their first table, so both must be loaded before
    ''' that method runs.
    ''' </summary>
    Dim dsCustomFieldOUT, dsSite, dsCategory As DataSet
#End Region

#Region "New layout Customize Field"
    ''' <summary>
    ''' Walks the customize-field rows and picks the editor type from FieldUIType; for hiddenEdit
    ''' rows it then picks from FieldGUIType. Every control's Tag gets the same
    ''' CustomizeField.RelationID value, not a per-row value. A row whose FieldUIType matches no
    ''' Case still gets a layout item, but that item has no control and is not added to HiddenItems.
    ''' </summary>
    Public Sub CreateRuntimeCustomizeControl()
        'Define directory where customization layout files is imported from or exported to, by built-in dialogs.
        LayoutControlOUTCustom.OptionsCustomizationForm.DefaultRestoreDirectory = UserAppDataPath + "\Customization"

        'Define directory where customization layout files is saved or loaded from, through code.
        LayoutControlOUTCustom.OptionsCustomizationForm.DefaultSaveDirectory = UserAppDataPath + "\Customization"

        ' Lets the user edit item properties from the customization form, not just drag items
        ' around.
        LayoutControlOUTCustom.OptionsCustomizationForm.ShowPropertyGrid = True

        ' One font instance is shared by every control and caption created in this call.
        Dim fieldFont As Font = New Font("Tahoma", 10.25F, FontStyle.Regular)

        ' The returned DataSet is kept in the field, and its CustomizeField.tblName table drives
        ' the loop below.
        Me.dsCustomFieldOUT = Common.LookupOUTField(DBConfig.DBConnection, CurrentDB, False, True)
        For Each drfield As DataRow In dsCustomFieldOUT.Tables(CustomizeField.tblName).Rows
            ' Deleted rows are skipped because reading columns of a deleted DataRow throws.
            If drfield.RowState <> DataRowState.Deleted Then
                ' Created with LayoutControlGroupStockResult as parent. Each row gets its own
                ' item, even when the row's type matches no Case.
                Dim layoutItem As LayoutControlItem = New LayoutControlItem(Me.LayoutControlGroupStockResult)
                Select Case drfield(CustomizeField.FieldUIType).ToString

                    Case CustomizeUIType.hiddenEdit

                        ' The item goes into HiddenItems before its control is attached. It stays
                        ' out of the visible layout until the user places it.
                        Me.LayoutControlOUTCustom.HiddenItems.AddRange(New BaseLayoutItem() {layoutItem})
                        ' ComboOuter gives a site lookup, ComboInner a category lookup, and
                        ' ComboBoxEdit a free combo whose list loads lazily. Any other GUI type
                        ' falls back to a plain TextEdit.
                        If drfield(CustomizeField.FieldGUIType).ToString = CustomizeGUIType.ComboOuter Then

                            Dim lueEdit As DevExpress.XtraEditors.LookUpEdit = New DevExpress.XtraEditors.LookUpEdit
                            lueEdit.Name = drfield(CustomizeField.FieldDBName).ToString
                            lueEdit.Font = fieldFont
                            ' Shows the site name while the edit value holds the site ID.
                            lueEdit.Properties.DataSource = Me.dsSite.Tables(0)
                            lueEdit.Properties.DisplayMember = Site_Table.Name
                            lueEdit.Properties.ValueMember = Site_Table.ID
                            lueEdit.Tag = CustomizeField.RelationID
                            lueEdit.Properties.NullText = String.Empty
                            ' OnlyInPopup search with a Standard text style lets the user type
                            ' freely. Text that is not in the list is passed to
                            ' FieldProcessNewValue.
                            lueEdit.Properties.SearchMode = SearchMode.OnlyInPopup
                            lueEdit.Properties.TextEditStyle = TextEditStyles.Standard
                            ' Builds the popup columns from the bound table's fields, so
                            ' DataSource must already be set.
                            lueEdit.Properties.PopulateColumns()
                            RemoveLookupEditBorder(lueEdit)

                            AddHandler lueEdit.KeyPress, AddressOf FieldKeyPress
                            AddHandler lueEdit.Validated, AddressOf FieldValueChanged
                            ' Of the two lookups, only the site lookup subscribes to Enter.
                            AddHandler lueEdit.Enter, AddressOf FieldEnter
                            AddHandler lueEdit.ProcessNewValue, AddressOf FieldProcessNewValue
                            layoutItem.Control = lueEdit
                            layoutItem.Name = drfield(CustomizeField.FieldDBName).ToString
                            ' The caption is the localized UI name plus a colon. The same caption
                            ' pattern repeats for every control type below.
                            layoutItem.Text = LocalizeDictionary.GetLocalizeText(drfield(CustomizeField.FieldUIName).ToString) + ":"
                            ' CBool needs MustInput to hold a convertible value; a DBNull in that
                            ' column throws here.
                            OperationCommon.DrawCompulsaryFieldColor(layoutItem, CBool(drfield(CustomizeField.MustInput)))
                            layoutItem.AppearanceItemCaption.Font = fieldFont
                            layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                        ElseIf drfield(CustomizeField.FieldGUIType).ToString = CustomizeGUIType.ComboInner Then

                            Dim lueStockDoc As DevExpress.XtraEditors.LookUpEdit = New DevExpress.XtraEditors.LookUpEdit
                            lueStockDoc.Name = drfield(CustomizeField.FieldDBName).ToString
                            lueStockDoc.Font = fieldFont
                            ' Same wiring as the site lookup, but bound to the first category
                            ' table, showing names and storing IDs.
                            lueStockDoc.Properties.DataSource = Me.dsCategory.Tables(0)
                            lueStockDoc.Properties.DisplayMember = Category_Table.Name
                            lueStockDoc.Properties.ValueMember = Category_Table.ID

                            lueStockDoc.Properties.NullText = String.Empty
                            lueStockDoc.Tag = CustomizeField.RelationID
                            lueStockDoc.Properties.SearchMode = SearchMode.OnlyInPopup
                            lueStockDoc.Properties.TextEditStyle = TextEditStyles.Standard
                            lueStockDoc.Properties.PopulateColumns()
                            RemoveLookupEditBorder(lueStockDoc)

                            AddHandler lueStockDoc.KeyPress, AddressOf FieldKeyPress
                            AddHandler lueStockDoc.Validated, AddressOf FieldValueChanged
                            AddHandler lueStockDoc.ProcessNewValue, AddressOf FieldProcessNewValue

                            layoutItem.Control = lueStockDoc
                            layoutItem.Name = drfield(CustomizeField.FieldDBName).ToString
                            layoutItem.Text = LocalizeDictionary.GetLocalizeText(drfield(CustomizeField.FieldUIName).ToString) + ":"
                            OperationCommon.DrawCompulsaryFieldColor(layoutItem, CBool(drfield(CustomizeField.MustInput)))
                            layoutItem.AppearanceItemCaption.Font = fieldFont
                            layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                        ElseIf drfield(CustomizeField.FieldGUIType).ToString = CustomizeGUIType.ComboBoxEdit Then
                            ' Starts with no items. EditValueChanging and MouseClick both call
                            ' LoadComboValue, which fills the list on first use.
                            Dim ComboData As New ComboBoxEdit
                            ComboData.Font = fieldFont
                            ComboData.Name = drfield(CustomizeField.FieldDBName).ToString
                            ComboData.Tag = CustomizeField.RelationID

                            AddHandler ComboData.KeyPress, AddressOf FieldKeyPress
                            AddHandler ComboData.Validated, AddressOf FieldValueChanged
                            AddHandler ComboData.EditValueChanging, AddressOf FieldEditValueChanging
                            AddHandler ComboData.MouseClick, AddressOf FieldMouseClick
                            layoutItem.Control = ComboData
                            layoutItem.Name = drfield(CustomizeField.FieldDBName).ToString
                            layoutItem.Text = LocalizeDictionary.GetLocalizeText(drfield(CustomizeField.FieldUIName).ToString) + ":"
                            OperationCommon.DrawCompulsaryFieldColor(layoutItem, CBool(drfield(CustomizeField.MustInput)))
                            layoutItem.AppearanceItemCaption.Font = fieldFont
                            layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                        Else
                            ' Fallback for every hiddenEdit GUI type not matched above.
                            Dim txtEdit As TextEdit = New TextEdit
                            txtEdit.Name = drfield(CustomizeField.FieldDBName).ToString
                            txtEdit.Font = fieldFont
                            txtEdit.Tag = CustomizeField.RelationID

                            AddHandler txtEdit.KeyPress, AddressOf FieldKeyPress
                            AddHandler txtEdit.Validated, AddressOf FieldValueChanged
                            layoutItem.Control = txtEdit
                            layoutItem.Name = drfield(CustomizeField.FieldDBName).ToString
                            layoutItem.Text = LocalizeDictionary.GetLocalizeText(drfield(CustomizeField.FieldUIName).ToString) + ":"
                            OperationCommon.DrawCompulsaryFieldColor(layoutItem, CBool(drfield(CustomizeField.MustInput)))
                            layoutItem.AppearanceItemCaption.Font = fieldFont
                            layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                        End If

                    Case CustomizeUIType.txtDateEdit
                        Me.LayoutControlOUTCustom.HiddenItems.AddRange(New BaseLayoutItem() {layoutItem})

                        Dim txtBaseEdit As DateEdit = New DateEdit
                        txtBaseEdit.Name = drfield(CustomizeField.FieldDBName).ToString
                        ' The value is cleared before DefaultDateForEdit is applied to the
                        ' control.
                        txtBaseEdit.EditValue = Nothing
                        txtBaseEdit.Font = fieldFont
                        txtBaseEdit.Tag = CustomizeField.RelationID
                        DefaultDateForEdit(txtBaseEdit)

                        AddHandler txtBaseEdit.KeyPress, AddressOf FieldKeyPress
                        AddHandler txtBaseEdit.Validated, AddressOf FieldValueChanged
                        layoutItem.Control = txtBaseEdit
                        layoutItem.Name = drfield(CustomizeField.FieldDBName).ToString
                        layoutItem.Text = LocalizeDictionary.GetLocalizeText(drfield(CustomizeField.FieldUIName).ToString) + ":"
                        OperationCommon.DrawCompulsaryFieldColor(layoutItem, CBool(drfield(CustomizeField.MustInput)))
                        layoutItem.AppearanceItemCaption.Font = fieldFont
                        layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                    Case CustomizeUIType.txtCheckBox
                        Me.LayoutControlOUTCustom.HiddenItems.AddRange(New BaseLayoutItem() {layoutItem})

                        Dim txtBaseEdit As CheckEdit = New CheckEdit
                        txtBaseEdit.Name = drfield(CustomizeField.FieldDBName).ToString
                        txtBaseEdit.Font = fieldFont
                        txtBaseEdit.Tag = CustomizeField.RelationID

                        AddHandler txtBaseEdit.KeyPress, AddressOf FieldKeyPress
                        AddHandler txtBaseEdit.Validated, AddressOf FieldValueChanged
                        layoutItem.Control = txtBaseEdit
                        layoutItem.Name = drfield(CustomizeField.FieldDBName).ToString
                        layoutItem.Text = LocalizeDictionary.GetLocalizeText(drfield(CustomizeField.FieldUIName).ToString) + ":"
                        OperationCommon.DrawCompulsaryFieldColor(layoutItem, CBool(drfield(CustomizeField.MustInput)))
                        layoutItem.AppearanceItemCaption.Font = fieldFont
                        layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    Case CustomizeUIType.txtNumberEdit
                        Me.LayoutControlOUTCustom.HiddenItems.AddRange(New BaseLayoutItem() {layoutItem})

                        ' Numeric fields use a SpinEdit, with the same event wiring as the other
                        ' editors.
                        Dim txtBaseEdit As SpinEdit = New SpinEdit
                        txtBaseEdit.Name = drfield(CustomizeField.FieldDBName).ToString
                        txtBaseEdit.Font = fieldFont
                        txtBaseEdit.Tag = CustomizeField.RelationID

                        AddHandler txtBaseEdit.KeyPress, AddressOf FieldKeyPress
                        AddHandler txtBaseEdit.Validated, AddressOf FieldValueChanged
                        layoutItem.Control = txtBaseEdit
                        layoutItem.Name = drfield(CustomizeField.FieldDBName).ToString
                        layoutItem.Text = LocalizeDictionary.GetLocalizeText(drfield(CustomizeField.FieldUIName).ToString) + ":"
                        OperationCommon.DrawCompulsaryFieldColor(layoutItem, CBool(drfield(CustomizeField.MustInput)))
                        layoutItem.AppearanceItemCaption.Font = fieldFont
                        layoutItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                End Select
            End If


        Next

    End Sub

    ''' <summary>
    ''' Maps the combo's Name, which is the field's database name, to a lookup stored procedure. It
    ''' loads only while the list is empty, so the query runs once per control once it returns
    ''' items. Senders that are not ComboBoxEdit are ignored.
    ''' </summary>
    Protected Sub LoadComboValue(ByVal sender As Object)
        If TypeOf sender Is ComboBoxEdit Then

            Dim strProcedureName As String = String.Empty
            Dim bLoadNewlist As Boolean = False

            Select Case TryCast(sender, ComboBoxEdit).Name

                Case OUT.BuyerPayer
                    strProcedureName = SqlStoreProcedure.ComboBuyerPayer

                Case OUT.CountryOfOrigin
                    strProcedureName = SqlStoreProcedure.ComboCountryOfOriginID

                Case OUT.DeliveredBy
                    strProcedureName = SqlStoreProcedure.ComboDeliveredBy

                Case OUT.DriverName
                    strProcedureName = SqlStoreProcedure.ComboDriverName

                Case OUT.FromCompanyName
                    strProcedureName = SqlStoreProcedure.ComboFromCompanyName

                Case OUT.FromLocation
                    strProcedureName = SqlStoreProcedure.ComboFromLocation

            End Select

            ' Example: the first click on an empty BuyerPayer combo runs ComboBuyerPayer into its
            ' Properties. If rows come back, Count is above zero and later clicks skip the load.
            ' If nothing comes back, the next click or edit tries again.
            If TryCast(sender, ComboBoxEdit).Properties.Items.Count = 0 Then
                ClsShowProgress.ShowLookupListProgress(strProcedureName, TryCast(sender, ComboBoxEdit).Properties)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Typing into a combo is one of the two triggers for the lazy list load.
    ''' </summary>
    Private Sub FieldEditValueChanging(ByVal sender As Object, ByVal e As ChangingEventArgs)
        Me.LoadComboValue(sender)
    End Sub

    ''' <summary>
    ''' Clicking a combo is the other trigger, so opening it without typing also fills the list.
    ''' </summary>
    Private Sub FieldMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Me.LoadComboValue(sender)
    End Sub

#Region "Custom Wizard 2008"

    ''' <summary>
    ''' Chooses the customize table for the screen name and removes each of its fields from
    ''' LayoutControl.HiddenItems by name. A screen name matching no Case leaves ds_Custom as
    ''' Nothing, and nothing is removed.
    ''' </summary>
    Public Sub RemoveHiddenFieldForLayoutOnceLayoutReReload(ByRef dbset As DBsetting, ByRef LayoutControl As LayoutControl, ByVal ScreenName As String)
        Dim ds_Custom As DataSet = Nothing
        Select Case ScreenName
            Case FormRetrieveStockName.OUT_L
                ds_Custom = Common.LookupCustomizeFieldByName(dbset, CustomizeTable.OUT_L)
            Case FormRetrieveStockName.OUT_R
                ds_Custom = Common.LookupCustomizeFieldByName(dbset, CustomizeTable.OUT_R)
            Case FormRetrieveStockName.In_Main
                ds_Custom = Common.LookupCustomizeFieldByName(dbset, CustomizeTable.IN_MAIN)
        End Select

        ' Guards against a missing DataSet, a missing table or an empty table before looping.
        If ds_Custom IsNot Nothing AndAlso ds_Custom.Tables.Contains(CustomizeField.tblName) AndAlso ds_Custom.Tables(CustomizeField.tblName).Rows.Count > 0 Then
            Dim objligc As LayoutControlItem = Nothing
            Dim objhidden As BaseLayoutItem = Nothing
            Dim drfield As DataRow
            For Each drfield In ds_Custom.Tables(CustomizeField.tblName).Rows
                ' Works because CreateRuntimeCustomizeControl names each layout item after
                ' FieldDBName. Fields with no hidden item of that name return Nothing and are
                ' skipped.
                objhidden = LayoutControl.HiddenItems.FindByName(drfield(CustomizeField.FieldDBName).ToString)
                If objhidden IsNot Nothing Then
                    ' The loop runs over data rows, not over HiddenItems, so removing from the
                    ' collection does not disturb the iteration.
                    LayoutControl.HiddenItems.RemoveAt(LayoutControl.HiddenItems.IndexOf(objhidden))
                End If
            Next

        End If
    End Sub
#End Region

#End Region
End Class
