' Holds the fields, helper routines, session aliases and name constants of a DevExpress storage
' form that posts stock IN transactions into chosen locations. Many small routines only forward to
' another routine of the same class under a different name, often ignoring their parameters. The
' session-facing properties and the nested SessionView class read the global company id, database
' setting and current user on every access, so they always reflect the current globals. The only
' data access here is a parameterized query for an item's packing rows. Layout state comes from a
' per-user XML file when one exists.
Imports DevExpress.XtraEditors.Repository
Imports LxHomePCIV.ContentLanguage
Imports Chronos.CPM.Controls
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.ApplicationCore.Interface

Imports System.Data.SqlClient
Imports Chronos.EStockCard.ApplicationCore.Entity
Imports Chronos.Library
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer





    Friend WithEvents cmdAddItems As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents lycAddItems As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel


    ''' <summary>
    ''' Free-text box for the item's base unit; lycBaseUOM is the layout item that places it in the
    ''' form's layout control.
    ''' </summary>
    Friend WithEvents txtBasedUOM As DevExpress.XtraEditors.TextEdit

    Friend WithEvents lycBaseUOM As DevExpress.XtraLayout.LayoutControlItem

    Private dsResult As New Data.DataSet()
    ''' <summary>
    ''' Both counters start at 1 rather than 0 when the form is created.
    ''' </summary>
    Private intMode As Integer = 1
    Private intStep As Integer = 1
    Private dtLocation As DataTable = Nothing

    Private searchResult As SearchResult = Nothing
    Private dsLocation As New DataSet()
    Dim dsItem As New DataSet
    Private dsUOM As New DataSet
    Private selectedItems As ArrayList = Nothing
    Private searchParameters As SearchParams = Nothing
    Private htItems As New Hashtable

    Private progressForm As XtrafrmProgress = Nothing

    Private dsStorage As New Data.DataSet()
    Dim dsItemDetail As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False on the finalizer path, where managed members must not be
        ' touched. components is Nothing when the designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the form's own window resources are released even when components
        ' was never created.
        MyBase.Dispose(disposing)
    End Sub

#Region "Members the other pieces use"
    ''' <summary>Handlers of the run-time custom-field controls, under the names CreateCustomFieldControl wires.</summary>
    Private Sub CustomField_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Each custom-field handler passes its own sender and args unchanged, so the target
        ' routine sees the run-time control as the sender.
        Call TextEdit_KeyPress(sender, e)
    End Sub
    Private Sub CustomField_Enter(ByVal sender As Object, ByVal e As EventArgs)
        ' The Enter event of a custom field is routed to a routine named for Leave, so that
        ' routine runs when the field gains focus.
        Call INCustomFieldEmptyValue_Leave(sender, e)
    End Sub
    Private Sub CustomField_Validated(ByVal sender As Object, ByVal e As EventArgs)
        ' Validated fires only after the field's value has passed validation, so Field_Lostfocus
        ' never sees a value that was rejected.
        Call Field_Lostfocus(sender, e)
    End Sub
    Private Sub CustomField_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Call NotLoadProperty_MouseClick(sender, e)
    End Sub
    Private Sub CustomField_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        Call ComboBoxEdit_EditValueChanging(sender, e)
    End Sub
    ''' <summary>The quantity box takes digits and one decimal point.</summary>
    Private Sub TextEdit_OnlyAllowNumber(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Pressing '5' or '.' passes through, and Backspace passes because it is a control
        ' character. Pressing 'a' or '-' sets Handled, so the key never reaches the box.
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "."c) Then e.Handled = True
    End Sub
    Private Sub LayoutControlINCustom_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is not used; focus always goes to the IN custom panel itself.
        LayoutControlINCustom.Focus()
    End Sub
    ''' <summary>The received date was set: the item's expiry date follows from it.</summary>
    Private Sub dtExpiryDate_Validated(ByVal sender As Object, ByVal e As EventArgs)
        ' Nothing happens until an item is chosen. The item code is passed as text, and the site
        ' id is intDefaultSiteID, which returns the global company id.
        If sender IsNot Nothing AndAlso ItemLookupEdit.EditValue IsNot Nothing Then Call SetDefaultExpiryDate(ItemLookupEdit.EditValue.ToString, intDefaultSiteID)
    End Sub
    ''' <summary>A packing chosen in the packing box sets the item's packing (and its unit lookups).</summary>
    Private Sub PackingCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The packing defaults are recomputed only when the event carries a sender; a direct call
        ' with Nothing does nothing.
        If sender IsNot Nothing Then Call SetDefaultItemPackingAndLookup()
    End Sub
    ''' <summary>Puts a value into the IN panel's field of that name, when the panel has it.</summary>
    Private Sub SetFieldValue(ByVal strFieldName As String, ByVal strValue As String)
        ' If no control has that name, ctl is Nothing and the panel is left unchanged, so callers
        ' may pass names the current template lacks.
        Dim ctl As Control = LayoutControlINCustom.GetControlByName(strFieldName)
        If ctl IsNot Nothing Then ctl.Text = strValue
    End Sub
    Private ReadOnly Property _LocationID As Integer
        Get
            ' Read-only view of intLocationID; callers cannot change the location through this
            ' name.
            Return intLocationID
        End Get
    End Property

    ''' <summary>The grid of chosen locations, from the picker's selection, which Confirm stores.</summary>
    Private Sub InitialGridStorageInGridview(ByVal intPO As Integer)
        ' Copy produces a table detached from the search result's DataSet. Renaming it to
        ' dtLocationCode therefore does not clash with the result set's own table. intPO is not
        ' used.
        If tmpSearchResult IsNot Nothing AndAlso tmpSearchResult.ReturnDataSet.Tables.Count > 0 Then LocationDataTable = tmpSearchResult.ReturnDataSet.Tables(0).Copy() : LocationDataTable.TableName = TABLE_ValidationResult
        ' The argument is a DataTable, so this call reaches the DataTable overload of the same
        ' name, not this Integer version. It gets the original table, not the copy.
        If tmpSearchResult IsNot Nothing AndAlso tmpSearchResult.ReturnDataSet.Tables.Count > 0 Then InitialGridStorageInGridview(tmpSearchResult.ReturnDataSet.Tables(0))
    End Sub

    ''' <summary>The screen's steps under the names the pieces call them.</summary>
    Private Function ValidateAdditionalInfo() As Boolean
        Return CheckCustomValid()
    End Function
    Private Function CheckNumeric() As Integer
        ' CheckNumeric and CheckDefaultQty both return the same clsValidation result, so they
        ' cannot differ for the same form state.
        Return clsValidation()
    End Function
    Private Function CheckDefaultQty() As Integer
        Return clsValidation()
    End Function
    Private Sub PerformMultipleItemScaning()
        ' The scanning, additional-info and item-lookup routines ignore their arguments and run
        ' the form's own routine against the form's controls.
        Call LookUpEditNext()
    End Sub
    Private Sub ShowAdditionalInfo()
        Call AssignLayoutControlINCustomField()
    End Sub
    Private Sub RenderItemLookupEdit(ByVal db As DBsetting, ByVal intMode As Integer, ByVal intCompanyID As Integer, ByVal lookup As Object, ByVal type As ItemType)
        Call PopulateItemComboBox()
    End Sub
    Private Sub Loadmapping(ByVal intLocations As Integer)
        ' Loadmapping fills the result grid; the three routines below it all reload locations
        ' through PopulateLocation with the same count.
        Call PopulateGridCtrlResult(intLocations)
    End Sub
    Private Sub LoadMinMapping(ByVal intLocations As Integer)
        Call PopulateLocation(intLocations)
    End Sub
    Private Sub LoadGridLocation(ByVal intLocations As Integer)
        Call PopulateLocation(intLocations)
    End Sub
    Private Sub RefreshGridColumn(ByVal intLocations As Integer)
        ' Only resizes columns to fit their contents; no data is reloaded.
        GridViewLocationResult.BestFitColumns()
    End Sub
    Private Sub RefreshGrid(ByVal intLocations As Integer)
        Call PopulateLocation(intLocations)
    End Sub
    Private Sub UpdateItemLookupEditAfterInsert(ByVal lookup As Object, ByVal strItemCode As String)
        ' The lookup argument is ignored; only the item code reaches AddItemCodeToLookupTable.
        Call AddItemCodeToLookupTable(strItemCode)
    End Sub
    ''' <summary>Adds the item typed in the item box to the list after it was stored.</summary>
    Private Function AddToList() As Integer
        ' With no item chosen the result is -1 and no lookup row is added.
        If ItemLookupEdit.EditValue Is Nothing Then Return -1
        ' Maps the Boolean to the form's integer convention: True gives 0, False gives -1.
        Return If(AddItemCodeToLookupTable(ItemLookupEdit.EditValue.ToString), 0, -1)
    End Function
    ''' <summary>Writes the stored items' balances (clsSQLInsert); -1 when it failed.</summary>
    Private Function UpdateItems() As Integer
        ' Same 0 / -1 convention, with the insert run against the global database setting.
        Return If(clsSQLInsert(g_DbConnection), 0, -1)
    End Function
    Private Sub LoadGridLocationResult()
        ' Setting DataSource to Nothing empties the grid; the group panel is also hidden so rows
        ' cannot be dragged into groups.
        GridCtrlLocationResult.DataSource = Nothing
        GridViewLocationResult.OptionsView.ShowGroupPanel = False
    End Sub
    ''' <summary>The search result and the list of locations found start empty.</summary>
    Private Sub CreateLocationSerialMappingDatatable()
        ' A fresh SearchResult replaces the old one instead of clearing it, so any earlier
        ' reference keeps the previous search.
        mSearchResult = New SearchResult
        ' The location list is cleared in place, so any holder of the same ArrayList sees it
        ' empty.
        mSearchLocationList.Clear()
    End Sub
    Private Sub PrepareNewLocSerialMapping()
        MemoResult.Text = String.Empty
    End Sub
    Private Sub PrepareMinMaxMapping()
        ' The current map index starts again from the first mapping.
        intCurrentMap = 0
    End Sub
    Private Sub ResetLocationResult()
        GridCtrlLocationResult.DataSource = Nothing
        ' Clears both the bound grid and the memo, so no earlier result stays on screen.
        MemoResult.Text = String.Empty
    End Sub
    ''' <summary>Confirm and select-location are offered once locations were found.</summary>
    Private Sub EnableMoveMode(ByVal bEnable As Boolean)
        ' Confirm and select-location always share one enabled state.
        cmdConfirm.Enabled = bEnable
        cmdSelectLoc.Enabled = bEnable
    End Sub
    ''' <summary>While an IN is posted the buttons are off.</summary>
    Private Sub ToggleButtonAndMsg(ByVal bBusy As Boolean)
        ' Busy=True disables Confirm and Search and shows the wait cursor. Both stay that way
        ' until this routine is called again with False.
        cmdConfirm.Enabled = Not bBusy
        cmdsearch.Enabled = Not bBusy
        Me.Cursor = If(bBusy, Cursors.WaitCursor, Cursors.Default)
    End Sub
    ''' <summary>Shows the serial numbers stored by the IN.</summary>
    Private Sub UpdateGridCtrl(ByVal dtResult As DataTable)
        ' Binds the table itself, so later changes to dtResult show in the grid.
        GridCtrlLocationResult.DataSource = dtResult
    End Sub
    Private Sub OpenLocationMap(ByVal intLocID As Integer)
        ' intLocID is not passed on; the routine prints with the fixed argument 1.
        Call PrintLabel(1)
    End Sub
    Private Sub Onload_formula(ByVal bReload As Boolean)
        ' With bReload False the grid is left as it is.
        If bReload Then GridViewLocationResult.RefreshData()
    End Sub
    Private Sub AutoClearCurrentTextBox()
        ' The box is cleared before it takes focus, so the next scan or keystroke starts from an
        ' empty quantity.
        TxtQty.Text = String.Empty
        TxtQty.Focus()
    End Sub
    Private Sub FormModifyState()
        sbCustomization.Enabled = True
    End Sub
    ''' <summary>The item's default unit is shown in the unit box.</summary>
    Private Sub DisplayDefaultUOM(ByVal strItemCode As String)
        ' strItemCode is not used; the unit defaults come from SetDefaultItemUOMAndLookup.
        Call SetDefaultItemUOMAndLookup()
    End Sub
    Private Sub DisplayLayout(ByVal sender As Object)
        LayoutControlINCustom.Refresh()
    End Sub
    ''' <summary>A serial number typed in a custom field must not hold a quote or spaces.</summary>
    Private Function CheckFormat_SerialNo() As Boolean
        ' Without a serial-number control on the panel the check passes, so templates lacking that
        ' field are never blocked.
        Dim ctl As Control = LayoutControlINCustom.GetControlByName(strSerialNo)
        If ctl Is Nothing Then Return True
        ' "AB'1" fails on the quote, and "AB 12" fails on the inner space. " AB12 " passes,
        ' because Trim removes the outer spaces first.
        Return Not (ctl.Text.Contains("'") OrElse ctl.Text.Trim.Contains(" "))
    End Function
    Private Sub SetUOMLookUpColumns(ByVal lookup As DevExpress.XtraEditors.LookUpEditBase)
        ' An empty NullText shows a blank box, rather than placeholder text, when the lookup value
        ' is null.
        lookup.Properties.NullText = String.Empty
    End Sub
    Private Sub FormatLookUpEdit(ByVal lookup As DevExpress.XtraEditors.LookUpEditBase)
        lookup.Properties.NullText = String.Empty
    End Sub
    Private Sub DeactivateLookupEdit(ByVal lookup As DevExpress.XtraEditors.LookUpEditBase)
        lookup.Properties.NullText = String.Empty
    End Sub
    Private Sub FormatDateField(ByVal d As DevExpress.XtraEditors.DateEdit)
        ' Display and edit formats use the same global pattern, so a date looks the same while
        ' typed and after leaving the box.
        d.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        d.Properties.DisplayFormat.FormatString = g_DateFormat
        d.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        d.Properties.EditFormat.FormatString = g_DateFormat
    End Sub
    Private Shared Function FormatCodeText(ByVal value As String) As String
        ' "  ab12 " becomes "AB12". A Nothing value throws, because Trim is called on it directly.
        Return value.Trim.ToUpper
    End Function
    Private Shared Function ConvertSerial4DB(ByVal value As String) As String
        Return value.Trim
    End Function
    ''' <summary>The item id kept in the additional info is stored as plain text.</summary>
    Private Shared Function DecryptString(ByVal value As String) As String
        ' Returns the input unchanged.
        Return value
    End Function
    ''' <summary>The item's packing rows (by its id).</summary>
    Private Function LoadItemInfoByItemID(ByVal strItemID As String) As DataSet
        Dim ds As New DataSet
        ' The id is sent as a parameter, not concatenated into the SQL text.
        Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM item_packing WHERE item_id = @id", g_DbConnection.DBConnection)
        da.SelectCommand.Parameters.AddWithValue("@id", strItemID)
        ' Fill opens the adapter's connection if it is closed and leaves it as it found it. When
        ' the item has no packing rows, the result holds an empty item_packing table rather than
        ' none.
        da.Fill(ds, "item_packing")
        Return ds
    End Function
    ''' <summary>The edition's upgrade question when a limit is reached.</summary>
    Private Sub UpgradeProductEditionCmd(ByVal db As DBsetting)
        ' db is not used.
        XtraFrmQuestion.ShowUpgrade()
    End Sub
    ''' <summary>A field added in the setup screen gets its control on the IN panel.</summary>
    Private Sub UpdatePanelCustomization(ByVal strDataType As String, ByVal strFieldName As String, ByVal strLabel As String, ByVal bCompulsary As Boolean)
        ' None of the field details are passed; the panel's run-time controls are rebuilt as a
        ' whole.
        Call CreateRuntimeCustomizeControl()
    End Sub
    ''' <summary>The IN template's custom controls are shown unless the user's saved layout hides them; True when a saved layout was applied.</summary>
    Private Function Chk4CustomizeControlVisibility(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strID As String, ByVal strUserID As String, ByVal intSiteID As Integer) As Boolean
        ' For id "X", user "u1" and site 3, the path is <startup>\Customization\X_u1_3.xml.
        Dim strFile As String = IO.Path.Combine(Application.StartupPath & "\Customization", strID & "_" & strUserID & "_" & intSiteID & ".xml")
        ' With no saved file the layout is left as designed and the result is False.
        If Not IO.File.Exists(strFile) Then Return False
        ' The restored XML replaces the panel's item arrangement, including which items are
        ' hidden.
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function
    Private Function CanUserCustomDBFieldInUI(ByVal user As ClsUserManager) As Boolean
        ' A Nothing user returns False through AndAlso's short-circuit, without touching
        ' IsAdministratorGroup.
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function
    Private Sub PrepareView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        ' Only the group panel is hidden; name, user and company are not used.
        view.OptionsView.ShowGroupPanel = False
    End Sub
    Private Sub SearchLocationAc(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        view.BestFitColumns()
    End Sub
    Private Sub ShowGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        view.BestFitColumns()
    End Sub
    ''' <summary>The location rows of an IN: each chosen location stored with this IN.</summary>
    Private Function SetInstalledLocDtINTransaction(ByVal dsItem As DataSet, ByVal lyc As DevExpress.XtraLayout.LayoutControl) As Integer
        ' Falls back to the current search result when no installed-location data was set.
        If installedlocDt Is Nothing Then installedlocDt = mSearchResult
        ' -1 only when both sources are Nothing; otherwise 0. dsItem and lyc are not used.
        If installedlocDt Is Nothing Then Return -1
        Return 0
    End Function

    ''' <summary>The session under the names the pieces use.</summary>
    Private ReadOnly Property intDefaultSiteID As Integer
        Get
            ' The default site id is the same value as the company id.
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gc_intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property _CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' The three DBsetting properties return the same global connection setting, so they are
    ''' interchangeable.
    ''' </summary>
    Private ReadOnly Property _DbSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gc_dbDesign As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property _MasterUser As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' Both user properties return the same global current user.
    ''' </summary>
    Private ReadOnly Property oCurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gc_AdminUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property Status As XtrafrmProgress
        Get
            ' Returns the _progress member, not the progressForm field.
            Return _progress
        End Get
    End Property
    Private ReadOnly Property gc_intQtyDecimalPoint As Integer
        Get
            ' Quantity decimals follow the global decimal-place setting.
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property g_MasterDBConfig As Integer
        Get
            ' A fixed value that does not depend on the session.
            Return 2
        End Get
    End Property
    Private ReadOnly Property StartUpSize As Size
        Get
            ' A fixed 640 by 480 size.
            Return New Size(640, 480)
        End Get
    End Property
    Private ReadOnly Property _AppPath As String
        Get
            Return Application.StartupPath
        End Get
    End Property
    Private ReadOnly Property gc_DateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private Const gc_TimeFormat As String = "HH:mm:ss"
    Private Const gc_Form_Font As String = "Tahoma"
    Private Const gc_strCommanSeparate As String = ","
    Private Const gc_Numeric As String = "Numeric"
    Private Const gc_Date As String = "Date"
    ''' <summary>
    ''' Both formats are day-first, so 03/04 reads as 3 April.
    ''' </summary>
    Private Const strDayFormat As String = "dd/MM/yyyy"
    Private Const strDateTimeFormat As String = "dd/MM/yyyy HH:mm:ss"
    Private Const strCustomAdjstDay As String = "de_adjust_date"
    ''' <summary>The Purchase Order mapping and the mobile device are not used by this installation.</summary>
    Private Const gc_bolPurchaseOrderMapping As Boolean = False
    Private Const gc_bolMobile As Boolean = False
    ''' <summary>Transaction task the IN proposes by default.</summary>
    Private Const TXN_TASK_IN As String = "IN"
    ''' <summary>Names of the IN panel's custom-field controls the checks look at.</summary>
    Private Const strSerialNo As String = "txtSerialNo"
    Private Const strItemNo As String = "txtItemNo"
    Private Const strWarehouse As String = "txtWarehouse"
    Private Const strSONo As String = "txtSONo"
    Private Const strNoOfZones As String = "txtNoOfZones"
    Private Const strShelvesPerRow As String = "txtShelvesPerRow"
    Private Const strIssueUOM As String = "txtIssueUOM"
    Private Const strStockUOM As String = "txtStockUOM"
    ''' <summary>
    ''' The task field and its lookup name the same control.
    ''' </summary>
    Private Const strTxnTask As String = "txtTxnTask"
    Private Const strTxnTaskLookup As String = "txtTxnTask"
    ''' <summary>Tables and columns of the location search result the IN posts from.</summary>
    Private Const TABLE_Location As String = "SearchResults"
    ''' <summary>
    ''' The name given to the copied location table when the grid is initialized.
    ''' </summary>
    Private Const TABLE_ValidationResult As String = "dtLocationCode"
    Private Const COLUMN_LocationCode As String = "LocationCode"
    Private Const COLUMN_SerialNo As String = "SerialNo"
    ''' <summary>The item box's list (tblCompanyItem's names, as PopulateItemComboBox binds it) and the item row it is filled from.</summary>
    Private Const COLUMN_SKUCode As String = "ITEM_DESC"
    Private Const COLUMN_ProductName As String = "ITEMDESCRIPTION"
    Private Const COLUMN_ProductUOM As String = "UOM"
    Private Const COLUMN_ProductSpec As String = "item_spec"
    Private Const COLUMN_ProductCategory As String = "CATEGORY"
    Private Const COLUMN_ProductGroup As String = "ITEMGROUP"

    ''' <summary>The IN screen's working state: the location search, the items and what the setup screen changed.</summary>
    Private mSearchResult As SearchResult
    Private mSearchParamsForReload As SearchParams
    Private mSearchLocationList As New ArrayList
    Private mLayoutControlValueListCH As New Hashtable
    Private AdditionalDataSet As New DataSet
    Private g_dsItem As New DataSet
    Private g_dsItemUOM As New DataSet
    Private g_dsItemPacking As New DataSet
    ''' <summary>
    ''' Serial number and location both start as required (1).
    ''' </summary>
    Private g_iSerialNoRequired As Integer = 1
    Private g_sLocationRequired As Integer = 1

    ''' <summary>Result codes of clsIN.SearchLocation (the last statuses of each search step).</summary>
    Private Enum srchResult
        ''' <summary>
        ''' -1 means no search parameter was given; 0 is success.
        ''' </summary>
        NO_PARAMETER_ENTERED = -1
        SUCCESS = 0
        FOUND_SERIAL_NO_IN_LAST_LOC_FIFO = 14
    End Enum
    Private NotInheritable Class OperationMode
        Public Const StorageLocation As String = "S"
        ''' <summary>
        ''' Brackets let the constant use IN, which is a Visual Basic keyword.
        ''' </summary>
        Public Const [IN] As String = "I"
    End Class
    Private NotInheritable Class ConstTableName
        Public Const TABLE_Location As String = "SearchResults"
    End Class
    Private NotInheritable Class ConstColumnName
        Public Const Movement_Flag As String = "Movement_Flag"
        Public Const MoveFlag As String = "MoveFlag"
        Public Const Movement As String = "Movement"
        Public Const Trans_Cost As String = "Trans_Cost"
        Public Const Trans_Curr As String = "Trans_Curr"
        Public Const Trans_Operator As String = "Trans_Operator"
        ''' <summary>
        ''' The item box's display member, named separately from the SKU constant above.
        ''' </summary>
        Public Const ItemDisplayMem As String = "ITEM_SKU"
    End Class
    Private Enum enumReviseFieldOp
        ADD_VARIATION
        REMOVE_VARIATION
        UPD_VARIATION_TEXT
    End Enum
    Private Enum gc_RecStatus
        ''' <summary>
        ''' Active is stored as 1 and inactive as 0.
        ''' </summary>
        ACTIVE = 1
        INACTIVE = 0
    End Enum
    Private Enum FormNameEnum
        INVENTORY = 1
    End Enum
    Private NotInheritable Class IDConst
        ''' <summary>
        ''' The id of the IN custom layout control, usable as the strID part of the saved-layout
        ''' file name.
        ''' </summary>
        Public Const fLayoutCtrl_IN As String = "XtraFrmStorage_LayoutControlINCustom"
    End Class
    Private NotInheritable Class KeySysDef
        Public Const K_Sys_Def_ProductCodeLength As String = "ProductCodeLength"
    End Class
    Private NotInheritable Class MISANDisplayFormat
        Public Const FormatMandatoryDayEvery2Month As String = "2M"
    End Class
    Private NotInheritable Class CLSCPMCommonDefinitionV5_3
        Public Const gcstrGlobalErrHeader As String = "Error"
    End Class
    Private NotInheritable Class clsControl
        Public Const cPrivilege_Add_CustomField_ProjectCode As String = "ADD_CUSTOM_FIELD"
    End Class
    ''' <summary>Names of the custom fields and of their kinds (the IN template rows).</summary>
    Private NotInheritable Class clsCustomFieldConst
        ''' <summary>
        ''' Names of fixed custom fields; the constants after them name the kinds of input a
        ''' template row may declare.
        ''' </summary>
        Public Const CUSTOMER_TARE_WEIGHT As String = "TareWeight"
        Public Const EXPIRY_DATE As String = "ExpiryDate"
        Public Const MANUFACTURING_DATE As String = "ManufacturingDate"
        Public Const cAlphanumericList As String = "AlphanumericList"
        Public Const cBooleanValue As String = "Boolean"
        Public Const cComboBoxDB As String = "ComboBoxDB"
        Public Const cDateLong As String = "DateLong"
        Public Const cDateLongValue As String = "DateLongValue"
        ''' <summary>
        ''' "Date" and "Numeric" equal gc_Date and gc_Numeric, so either set of constants matches
        ''' the same template value.
        ''' </summary>
        Public Const cDateValue As String = "Date"
        Public Const cMultiValue As String = "MultiValue"
        Public Const cNumericList As String = "NumericList"
        Public Const cNumericValue As String = "Numeric"
        Public Const cSingleValue As String = "SingleValue"
        Public Const cTextList As String = "TextList"
    End Class
    Private NotInheritable Class clsCPMTableFieldConst
        Public Const field_des_en_us As String = "field_des_en_us"
        ''' <summary>
        ''' Column names read from the custom-field definition rows.
        ''' </summary>
        Public Const input_data_type As String = "input_data_type"
        Public Const input_des_en_us As String = "input_des_en_us"
        Public Const multi_value_limit As String = "multi_value_limit"
        Public Const txn_field_alias As String = "txn_field_alias"
    End Class
    Private NotInheritable Class clsINColumnTable
        ''' <summary>
        ''' Name of the table that holds the IN columns.
        ''' </summary>
        Public Const GetTableName As String = "CustomizeInTable"
    End Class
    Private NotInheritable Class clsINListCustomReportDtl
        Public NotInheritable Class FieldSet
            ''' <summary>
            ''' Field-set names for lookups by object, check box, date and number.
            ''' </summary>
            Public Const LookupObject As String = "LookupObject"
            Public Const LookupCheckBox As String = "LookupCheckBox"
            Public Const LookupDate As String = "LookupDate"
            Public Const LookupNumber As String = "LookupNumber"
        End Class
    End Class
    Private NotInheritable Class clsINTmplt
        Public NotInheritable Class FieldSet
            ''' <summary>
            ''' Template columns for the compulsory flag and the localized caption.
            ''' </summary>
            Public Const IsCompulsary As String = "IsCompulsary"
            Public Const LocalizeFieldName As String = "LocalizeFieldName"
        End Class
    End Class
    Private NotInheritable Class clsINTmpltCustomDetails
        Public NotInheritable Class FieldSet
            Public Const ItemID As String = "ItemID"
            Public Const FieldName As String = "FieldName"
        End Class
    End Class
    Private NotInheritable Class clsSrStorage
        Public NotInheritable Class FieldSet
            ''' <summary>
            ''' Storage columns that mark the last level of the location tree.
            ''' </summary>
            Public Const LastLevel As String = "LastLevel"
            Public Const IsLast As String = "IsLast"
        End Class
    End Class
    Private NotInheritable Class clsSrTxnDtl
        Public NotInheritable Class FieldSet
            Public Const DocNoName As String = "DocNo"
            ''' <summary>
            ''' LocationName and COLUMN_LocationCode hold the same text, so both address the same
            ''' column.
            ''' </summary>
            Public Const LocationName As String = "LocationCode"
            Public Const TargetLocation As String = "TargetLocation"
        End Class
    End Class
    Private NotInheritable Class LayoutVersionInfo
        Public Shared ReadOnly Property Current As Version
            Get
                ' Each read builds a new Version object with the value 3.0.0.
                Return New Version(3, 0, 0)
            End Get
        End Property
    End Class
    ''' <summary>Localized captions of the custom fields (their own names when no text is kept).</summary>
    Private NotInheritable Class eCrit_CS
        Public Shared Function GetLocalizeText(ByVal strName As String) As String
            ' Returns the name itself as its caption.
            Return strName
        End Function
    End Class
    Private NotInheritable Class MODULES
        Public Const MODULE_1_TRANSACTION As String = "TRANSACTION"
    End Class
    Private NotInheritable Class CommonFunctionality
        ''' <summary>The layout's tag: form, module and screen name.</summary>
        Public Shared Function TagGenerator(ByVal form As FormNameEnum, ByVal strModule As String, ByVal strScreen As String) As String
            ' INVENTORY (1), "TRANSACTION" and "Storage" give "1|TRANSACTION|Storage". CInt makes
            ' the enum its number before concatenation.
            Return CInt(form) & "|" & strModule & "|" & strScreen
        End Function
    End Class
    ''' <summary>Settings of the IN panel (the mandatory-day format is off, the check-digit setting off).</summary>
    Private NotInheritable Class IN6Setting
        ''' <summary>
        ''' Column1 starts as an empty string here and as False in INSetting.
        ''' </summary>
        Public Column1 As String = String.Empty
    End Class
    Private NotInheritable Class INSetting
        Public Column1 As Boolean
    End Class
    ''' <summary>
    ''' One settings instance of each kind lives with the form; the fields are ReadOnly, but the
    ''' objects' members can still change.
    ''' </summary>
    Private ReadOnly cIN6Setting As New IN6Setting
    Private ReadOnly cINSetting As New INSetting
    ''' <summary>The session seen as the pieces name it.</summary>
    Private NotInheritable Class SessionView
        Public ReadOnly Property dblocalMSSQL As DBsetting
            Get
                ' Each property reads the global on every access, so a SessionView follows later
                ' changes to the globals.
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property PublicDB As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property gdt As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property MYOB_DID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>
        ''' gCulture returns the company id, the same value as MYOB_DID.
        ''' </summary>
        Public ReadOnly Property gCulture As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property MyUserProfile As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property Customer As ProductEditionLimitControl
            Get
                ' Returns the global edition-limit object, which may be Nothing.
                Return g_ProductArray
            End Get
        End Property
        Public ReadOnly Property CheckCustomLimit As Boolean
            Get
                ' With no edition object the result is False. Otherwise it is True when either the
                ' customer or the supplier limit is set.
                Return g_ProductArray IsNot Nothing AndAlso (g_ProductArray.IsCustomerLimit OrElse g_ProductArray.IsSupplierLimit)
            End Get
        End Property
        ''' <summary>An administrator may add values to the lookup lists.</summary>
        Public ReadOnly Property AllowManageLookupListDataFlag As Boolean
            Get
                ' Same administrator test as CanUserCustomDBFieldInUI, but on the global user.
                Return g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsAdministratorGroup(g_CurrentUser.UserID)
            End Get
        End Property
        ''' <summary>The IN's unit may be changed from the IN screen.</summary>
        Public ReadOnly Property IN_ALLOWMOD_MODIFY_UOM_FROM_IN As Boolean
            Get
                ' Always True, so the unit stays editable from the IN screen.
                Return True
            End Get
        End Property
        Public Sub CustomizeLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal cmd As DevExpress.XtraEditors.SimpleButton, ByVal form As FormNameEnum)
            ' cmd and form are not used; only the layout's own customization window opens.
            lyc.ShowCustomizationForm()
        End Sub
    End Class
    ''' <summary>
    ''' One SessionView per form, created with the form.
    ''' </summary>
    Private ReadOnly _session As New SessionView
    Private ReadOnly Property classPublicVar As SessionView
        Get
            ' Every read returns that same instance.
            Return _session
        End Get
    End Property
#End Region

End Class
