' Backs a DevExpress stock-take form. It declares the count grid, with its banded columns for
' entered and verified values, plus the action buttons, their layout items and the datasets the
' form works on. Read-only properties and the nested SessionView give the session globals
' (connection, company, user, decimals, date format) several names, and thin wrappers pass named
' steps on to the form's routines such as Save, LoadData, NewMode and ClearUp. Layouts are
' restored from per-user XML files under the Customization folder. The manual-adjustment checks
' run on dtManual in order: table present, then numeric quantities, then item and location.
Imports System.ComponentModel

Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only disposed on an explicit Dispose call and only if the designer
        ' created it; MyBase.Dispose still runs in every case, so the form's controls are released
        ' even when components is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkEmpty As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' CreateDataGrid unbinds this grid, and CreateGrid makes gvStockTake editable and sizes its
    ''' columns.
    ''' </summary>
    Friend WithEvents gdStockTake As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStockTake As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents check As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents status As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolLct As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolItemCode As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolItemDesc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolSerialNo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolQty As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolUOM As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gcolVerifySerialNo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyQty As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyItemCode As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyItemDesc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyUOM As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolRemark As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents status_desc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemImageEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents lycStockTakeGrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycClear As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycVoid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycSave As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdPrintList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycPrintList As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdPrintLbl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycPrintLabel As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdAdjust As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycAdjust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycClose As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcExpiryDate As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn

    ''' <summary>
    ''' cls, oStockTake and objStockTake are three separate clsStockTake instances, so rows staged
    ''' in one are not seen through another. CancelTran and ClearStockTakeVariable clear oStockTake,
    ''' while the lookups read through objStockTake.
    ''' </summary>
    Private cls As New clsStockTake
    Private dvItemCode As DataView
    Private dsItemCode As New DataSet
    Private sStatus As String = ""
    Private alItemCode As New ArrayList
    Private ds As New DataSet
    Private dsSerialNo As New DataSet
    ''' <summary>
    ''' sbIn, sErrorMsg and sMsg start as Nothing, so whatever uses them must create them before
    ''' appending.
    ''' </summary>
    Private sbIn As System.Text.StringBuilder

    ''' <summary>
    ''' These constants have no As clause, so they take their type, String, from their literals.
    ''' </summary>
    Private Const ModStatus = "No Modification"
    Private Const ModifyStatus = "Modified"
    Private Const AdjustStatus = "Adjusted"

    Private sErrorMsg As System.Text.StringBuilder = Nothing
    Private sMsg As System.Text.StringBuilder = Nothing

    ''' <summary>
    ''' Starts empty rather than Nothing, so Trim and comparisons on it don't need a null check.
    ''' </summary>
    Private sTxnNo As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Members the other pieces use"
    ''' <summary>Name the screen's layouts and permissions are kept under.</summary>
    Private Const strVerifyForm As String = "XtraFrmStockTake"
    ''' <summary>Columns of the count grid (entered values and the verified ones beside them).</summary>
    Private Const COL_SERIAL_NO As String = "SerialNo"
    Private Const COL_ITEM_CODE As String = "ItemCode"
    Private Const COL_ITEM_DESC As String = "ItemDesc"
    Private Const COL_ITEM_REMARK As String = "ItemRemark"
    Private Const COL_ITEM_STATUS_ID As String = "ItemStatusID"
    Private Const COL_LOCATION_CODE As String = "LocationCode"
    Private Const COL_QTY As String = "Qty"
    Private Const COL_UOM As String = "UOM"
    Private Const COL_QTY_IS_VERIFY As String = "QtyIsVerify"
    Private Const COL_VERIFY_SERIAL_NO As String = "VerifySerialNo"
    Private Const COL_VERIFY_ITEM_CODE As String = "VerifyItemCode"
    Private Const COL_VERIFY_ITEM_DESC As String = "VerifyItemDesc"
    Private Const COL_VERIFY_QTY As String = "VerifyQty"
    Private Const COL_VERIFY_UOM As String = "VerifyUOM"
    Private Const CONST_NO_DATA As String = "NO DATA"
    Private Const Col_ActualQty As String = "ActualQty"
    Private Const Col_SystemQty As String = "SystemQty"
    Private Const Col_RemarkVoid As String = "RemarkVoid"
    Private Const Col_TxnStatus As String = "TxnStatus"
    ''' <summary>The where clause of a count by its number: strTxnNo = 'number'.</summary>
    Private Const String_COM_VALUE_IS_INVALID_ASSIGN_PARAMETER_VALUE As String = "strTxnNo = "
    ''' <summary>Status of a count still being entered.</summary>
    Private Const String_MFG_STS_WIP As String = "ACTIVE"
    Private Const gc_Completed As String = "COMPLETED"
    ''' <summary>Result of an OUT line that failed.</summary>
    Private Const c_FLAG_ERROR As String = "ERROR"

    ''' <summary>Work tables of the count: the manual adjustments, the grid's rows, locks and reservations.</summary>
    Private dtManual As New DataSet
    ''' <summary>
    ''' The views and the lock and reservation datasets are Nothing until assigned, unlike dtManual
    ''' and dtStockTake, which are created empty.
    ''' </summary>
    Private dvManual As DataView
    Private tblStockTake As DataView
    Private dtStockTake As New DataSet
    Private dsLock As DataSet
    Private dsReserveQty As DataSet
    ''' <summary>
    ''' This is an Integer despite its prefix; ClearStockTakeVariable sets it back to 0.
    ''' </summary>
    Private strStockTakeTxnNo As Integer
    Private oStockTake As New clsStockTake
    Private objStockTake As New clsStockTake

    ''' <summary>The session under the names the pieces use.</summary>
    Private ReadOnly Property gl_CONN As DBsetting
        Get
            ' gl_CONN and m_objSetting return the same g_DbConnection object, so either name
            ' reaches the same connection.
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_objSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property PubCompanyID As Integer
        Get
            ' PubCompanyID, IntCurrentCompany, m_intCompanyID and gl_USR_ABBR all return
            ' g_CompanyID, so changing that global changes all four.
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property IntCurrentCompany As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property m_intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gl_USR_ABBR As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property CURRENT_USER As ClsUserManager
        Get
            ' CURRENT_USER and ConnectionUserInfo both return g_CurrentUser. It can be Nothing,
            ' which CheckNewRight guards against.
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property ConnectionUserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property CURRENT_USERGROUP As String
        Get
            Return g_CurrentUserType
        End Get
    End Property
    Private ReadOnly Property EditionLimit As ProductEditionLimitControl
        Get
            ' txnLimit reads the transaction-limit flags through this property.
            Return g_ProductArray
        End Get
    End Property
    Private ReadOnly Property NumOfDecimal As Integer
        Get
            ' NumOfDecimal, CurrenctDigit and gl_DECI all read g_DecimalPlace.
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property CurrenctDigit As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property gl_DECI As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property Qty_Format As String
        Get
            ' This builds a standard .NET numeric format string, so 2 decimal places gives "n2"
            ' and 1234.5 shows as 1,234.50 in an en-US culture.
            Return "n" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property gc_dtePickerDateMask As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private ReadOnly Property Title_COM_StockTake As String
        Get
            ' Message titles that use this property follow the form's current caption.
            Return Me.Text
        End Get
    End Property

    ''' <summary>The session seen as one object the way the save and the checks name it.</summary>
    Private NotInheritable Class SessionView
        Public ReadOnly Property Connection As DBsetting
            Get
                ' Every SessionView property reads the globals on each call and caches nothing, so
                ' changes to a global show up at once.
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property ExtraInfo As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property gStockCardUISetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property gCompCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>Passed where the lookups take the company.</summary>
        Public ReadOnly Property UserName As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property UserAccount As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property gUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property DecimalPlace As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property
        Public ReadOnly Property ServerDateTime As Date
            Get
                ' Returns the local clock's Now on each call.
                Return Now
            End Get
        End Property
        Public ReadOnly Property User As SessionView
            Get
                ' Returning itself lets Program.User.X resolve to the same members as Program.X.
                Return Me
            End Get
        End Property
        ''' <summary>Quoted SQL text value.</summary>
        Public Function FormatSQL(ByVal value As String) As String
            Return QuotedStr(value)
        End Function
        ''' <summary>
        ''' FormatSQL and ConvertSQLString both hand the value to QuotedStr, so they return the same
        ''' text.
        ''' </summary>
        Public Function ConvertSQLString(ByVal value As String) As String
            Return QuotedStr(value)
        End Function
        ''' <summary>The first location is chosen when none is.</summary>
        Public Sub SetDefaultLocationCode(ByVal cbo As DevExpress.XtraEditors.LookUpEditBase)
            ' A box with no value, or with blank text, falls back to its first entry; a box that
            ' already has a choice keeps it.
            If cbo.EditValue Is Nothing OrElse cbo.Text = String.Empty Then cbo.ItemIndex = 0
        End Sub
        ''' <summary>Restores the dock panel the user saved for the screen.</summary>
        Public Sub DeserializeWindowPosition(ByVal panel As DevExpress.XtraBars.Docking.DockPanel, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
            ' The file name joins screen, panel, user and company with underscores. For example,
            ' screen S, panel P, user u1 and company 3 give Customization\S_P_u1_3.xml under the
            ' startup folder.
            Dim strFile As String = IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & panel.Name & "_" & strUserID & "_" & intCompanyID & ".xml")
            ' Nothing is restored when there is no saved file or the panel isn't managed by a
            ' DockManager, so the designer's docking stays as it is.
            If IO.File.Exists(strFile) AndAlso panel.DockManager IsNot Nothing Then panel.DockManager.RestoreLayoutFromXml(strFile)
        End Sub
    End Class
    ''' <summary>
    ''' One SessionView per form, reached through Program.
    ''' </summary>
    Private ReadOnly _session As New SessionView
    Private ReadOnly Property Program As SessionView
        Get
            Return _session
        End Get
    End Property

    ''' <summary>Fields of the count's labels and of the lookups the screen fills.</summary>
    Private NotInheritable Class LabelField
        Public Const ItemNo As String = "ItemNo"
        Public Const ItemDesc As String = "ItemDesc"
        Public Const DatePrinted As String = "DatePrinted"
        Public Const Floor As String = "Floor"
        Public Const SFloor As String = "SFloor"
        Public Const PKT As String = "PKT"
        Public Const SPKT As String = "SPKT"
        Public Const Zone As String = "Zone"
        Public Const Remark As String = "Remark"
    End Class
    Private NotInheritable Class OperationCode
        Public Const STOCK_TAKE As String = "STOCKTAKE"
    End Class
    Private NotInheritable Class ItemInfo
        ''' <summary>
        ''' Each pair holds a source field name and its display caption, for example item_c and its
        ''' caption, or stock_unit and UOM.
        ''' </summary>
        Public Const ITEMCODE As String = "item_c"
        Public Const DESC1 As String = "item_name"
        Public Const DESCRIPTION1 As String = "Description"
        Public Const DESC2 As String = "item_desc"
        Public Const DESCRIPTION2 As String = "Description 2"
        Public Const BARCODE As String = "barcode"
        Public Const BARCODE1 As String = "Barcode"
        Public Const GROUPCODE As String = "grp_c"
        Public Const GROUP_CODE As String = "Group"
        Public Const GRPDESC As String = "grp_desc"
        Public Const GROUP_DESC As String = "Group Description"
        Public Const UOMCODE As String = "stock_unit"
        Public Const UOM_CODE As String = "UOM"
        Public Const UOMDESC As String = "uom_desc"
        Public Const UOM_DESC As String = "UOM Description"
    End Class
    Private NotInheritable Class Lctcode
        Public Const CODE As String = "strLocationCode"
    End Class
    Private NotInheritable Class StockTake
        Public Const STKTKNO As String = "strTxnNo"
    End Class
    Private NotInheritable Class clsMessage
        Public NotInheritable Class Transaction
            ''' <summary>Kind of location sample of a random count.</summary>
            Public Const StockTakeNoOfSample As String = "x.strLocationCode IS NOT NULL"
        End Class
    End Class
    Private NotInheritable Class clsLookupList
        ''' <summary>Fills an item box with the company's items.</summary>
        Public Shared Sub Get_Item_List(ByVal db As DBsetting, ByVal intMode As Integer, ByVal intCompanyID As Integer, ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
            ' The False and -1 are passed to Common.LookupItem as given; intMode and type don't
            ' take part in this lookup.
            Dim ds As DataSet = Common.LookupItem(db, intCompanyID, False, -1)
            ' When the lookup returns no tables, the box keeps its previous data source.
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
            cbo.Properties.DataSource = ds.Tables(0)
            ' The item code serves as both the text shown and the value stored, so EditValue holds
            ' the code itself.
            cbo.Properties.DisplayMember = ItemInfo.ITEMCODE
            cbo.Properties.ValueMember = ItemInfo.ITEMCODE
        End Sub
    End Class
    Private NotInheritable Class NewTransactionControlLinq
        Public Shared Function Get_SysDate() As Date
            ' Uses the local clock, the same as SessionView.ServerDateTime.
            Return Now
        End Function
    End Class
    Private NotInheritable Class EStockCardComComFunc
        Public Shared Function Format_Date(ByVal d As Date) As String
            ' This is a fixed 24-hour pattern, independent of g_DateFormat, so the text doesn't
            ' change with the user's display setting.
            Return Format(d, "yyyy-MM-dd HH:mm:ss")
        End Function
    End Class

    ''' <summary>SQL text helpers: a quoted literal, or the text with each ' doubled.</summary>
    Private Shared Function Escape_SQ(ByVal value As String) As String
        Return QuotedStr(value)
    End Function
    ''' <summary>A value's opening quote and text with each ' doubled; the SQL pieces after it close the quote.</summary>
    Private Shared Function cFixSQLString(ByVal value As String) As String
        Return "'" & FixQuote(value)
    End Function

    ''' <summary>The sample count box takes digits only.</summary>
    Private Sub txtNoSample_DigitsOnly(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Control characters pass so Backspace still works; any other non-digit key is swallowed.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Shared Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal strGroup As String) As String
        ' Layout files live in the Customization folder under the startup path, named
        ' name_user_group.xml.
        Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & strGroup & ".xml")
    End Function
    ''' <summary>Restores the layout saved for the user; True when there was one.</summary>
    Private Function ApplyLayoutPermission(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal strGroup As String) As Boolean
        ' The control's name is added to the screen name, so each LayoutControl on the form gets
        ' its own file, for example XtraFrmStockTake_lycMain_u1_G.xml for user u1 in group G.
        Dim strFile As String = LayoutFile(strName & "_" & lyc.Name, strUserID, strGroup)
        ' With no saved file the designer layout is left untouched and False tells the caller so.
        If Not IO.File.Exists(strFile) Then Return False
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function
    Private Sub ApplyGridColumnPermission(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strGroup As String)
        ' Grid layouts use the same screen-plus-control naming as ApplyLayoutPermission, passed to
        ' UserLayoutFile.Restore.
        UserLayoutFile.Restore(view, strName & "_" & view.Name, strUserID, strGroup)
    End Sub
    Private Sub HideGridGroupPanel(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strGroup As String)
        ' Only the group panel is affected; the other arguments don't change the result.
        view.OptionsView.ShowGroupPanel = False
    End Sub
    Private Sub Free_Print(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strSubTitle As String, ByVal bLandscape As Boolean, ByVal bDirect As Boolean)
        ' Only the grid and title reach the preview; the other two arguments are passed as False.
        modGeneral.ShowGridPrintPreview(grid, strTitle, String.Empty, False, False)
    End Sub

    ''' <summary>The screen's steps under the names the pieces call them.</summary>
    Private Function SaveData() As Boolean
        Return Save()
    End Function
    Private Sub LoadTranData()
        Call LoadData()
    End Sub
    Private Function CheckProceed() As Boolean
        ' CheckProceed and CheckBeforeLoad give the same answer, both from IsOpenedEntry.
        Return IsOpenedEntry()
    End Function
    Private Function CheckBeforeLoad() As Boolean
        Return IsOpenedEntry()
    End Function
    ''' <summary>A count can be changed while it is being entered (status Active or none yet).</summary>
    Private Function CanEditStockTake() As Boolean
        ' The blank test trims but the Active test compares the label text exactly, so the label
        ' has to hold the resource text verbatim for an Active count to count as editable.
        Return lblStatusText.Text.Trim = String.Empty OrElse lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Active_Text
    End Function
    ''' <summary>Starting a count needs the user's stock-take privilege.</summary>
    Private Function CheckNewRight() As Boolean
        ' AndAlso stops before the privilege check when there is no current user, so with no user
        ' the result is False and no exception is thrown.
        Return g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsPrivilegesCodeAllowed("STOCK_TAKE_NEW")
    End Function
    Private Sub InitForm()
        Call NewMode()
    End Sub
    Private Sub CreateDataGrid()
        gdStockTake.DataSource = Nothing
    End Sub
    ''' <summary>The grid shows the loaded rows and can be edited.</summary>
    Private Sub CreateGrid()
        gvStockTake.OptionsBehavior.Editable = True
        ' Best-fit sizes columns to the rows bound at this moment, so it belongs after the data
        ' source is set.
        gvStockTake.BestFitColumns()
    End Sub
    Private Sub CreateGridHead()
        Call CreateGrid()
        ' The grid is made editable first, then EditMode applies the form's edit state on top.
        Call EditMode()
    End Sub
    Private Sub ClearGrid()
        Call ClearUp()
    End Sub
    Private Sub clear()
        Call ClearUp()
        ' The grid state is cleared before the detail fields.
        Call ClearDetail()
    End Sub
    Private Sub ClearForm()
        Call clear()
        ' Clearing runs before NewMode, so the form lands in new mode with empty data.
        Call NewMode()
    End Sub
    ''' <summary>Drops the rows staged for a save that did not go through.</summary>
    Private Sub CancelTran()
        oStockTake.ClearAllRow()
    End Sub
    Private Sub ClearStockTakeVariable()
        ' Resets the count number as well as the staged rows that CancelTran alone would drop.
        strStockTakeTxnNo = 0
        oStockTake.ClearAllRow()
    End Sub
    Private Sub DisableStockTakeControls()
        Call NewMode()
    End Sub
    Private Sub LockStockTakeControls()
        Call NewMode()
    End Sub
    ''' <summary>A posted count is read-only; its labels can still be printed.</summary>
    Private Sub SetPostedControls()
        Call NewMode()
        ' Set after NewMode so the label button ends enabled whatever NewMode leaves it at.
        cmdPrintLbl.Enabled = True
    End Sub
    Private Sub RefreshStockTake()
        ' Reloads by running the Find button's handler with the form as sender and empty
        ' arguments.
        Call cmdFind_Click(Me, EventArgs.Empty)
    End Sub
    Private Sub If_NO_DATA_FOUND()
        ' The no-data and no-location cases show the same message, ShowMsg0012.
        Call ShowMsg0012()
    End Sub
    Private Sub MsgNo_There_Is_No_Stocktake_Location()
        Call ShowMsg0012()
    End Sub
    Private Sub MsgNo_There_Is_No_Enough_Stocktake_Location()
        ' The not-enough-locations case shows the cycle-count message instead.
        Call ShowCycleCountNotEnoughMessage()
    End Sub
    ''' <summary>Warns when the edition's transaction limit leaves no room for more postings.</summary>
    Private Sub txnLimit()
        ' Both flags must be set: limits switched on and the limit exceeded. The message then gets
        ' the remaining balance from GetTxnLimitBalance.
        If EditionLimit.IsTransactionLimit AndAlso EditionLimit.IsTxnExceedLimit Then
            EditionLimit.ShowLimitMessage(LookAndFeel, EditionLimit.GetTxnLimitBalance, ProductEditionLimitControl.LimitMessageType.transaction)
        End If
    End Sub

    ''' <summary>Checks of the manual adjustment rows before an adjustment.</summary>
    Private Function validateExistingCycleCountDetails() As Boolean
        ' dtManual is created with no tables, so the table count is checked before Tables(0) is
        ' touched. The two row checks below assume this check passed first.
        If dtManual.Tables.Count = 0 OrElse dtManual.Tables(0).Rows.Count = 0 Then
            Call ShowMsg0012()
            Return False
        End If
        Return True
    End Function
    Private Function validateAllProcessingStock() As Boolean
        ' Tables(0) must exist here; on a DataSet with no tables, indexing it throws.
        For Each dr As DataRow In dtManual.Tables(0).Rows
            ' Reading a field of a deleted DataRow throws DeletedRowInaccessibleException, so
            ' removed rows are skipped.
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' A blank or null Qty passes and only non-numeric text fails. For example, "12.5"
            ' passes and "abc" stops the loop with the invalid-number message.
            If dr.Table.Columns.Contains(COL_QTY) AndAlso dr(COL_QTY).ToString.Trim <> String.Empty AndAlso Not IsNumeric(dr(COL_QTY)) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_INVALID_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Next
        Return True
    End Function
    Private Function validateAllItemLocation() As Boolean
        ' Uses the same precondition and deleted-row skip as validateAllProcessingStock.
        For Each dr As DataRow In dtManual.Tables(0).Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            For Each strCol As String In New String() {COL_ITEM_CODE, COL_LOCATION_CODE}
                ' A DBNull value gives an empty string from ToString, so null and blank item or
                ' location codes both fail. A table missing either column isn't checked on it.
                If dr.Table.Columns.Contains(strCol) AndAlso dr(strCol).ToString.Trim = String.Empty Then
                    Call ShowMsg0012()
                    Return False
                End If
            Next
        Next
        Return True
    End Function
    ''' <summary>The count's status from its lines: Completed when every line is verified, otherwise Active.</summary>
    Private Function CheckAllItemStatusID(ByVal ds As DataSet) As Integer
        For Each dr As DataRow In ds.Tables(0).Rows
            ' Any live row whose QtyIsVerify isn't a Boolean True (False, DBNull or another type)
            ' returns 1 at once. For example, rows True and DBNull give 1. A table without the
            ' column, or with no rows, falls through to 2. Tables(0) must exist.
            If dr.RowState <> DataRowState.Deleted AndAlso dr.Table.Columns.Contains(COL_QTY_IS_VERIFY) AndAlso Not (TypeOf dr(COL_QTY_IS_VERIFY) Is Boolean AndAlso CBool(dr(COL_QTY_IS_VERIFY))) Then Return 1
        Next
        Return 2
    End Function

    ''' <summary>Look-ups of the count (clsStockTake's stock and location reads).</summary>
    Private Function Get_Cycle(ByVal db As DBsetting, ByVal intCompanyID As Integer, ByVal strWhere As String, ByVal strOrder As String) As DataSet
        Return objStockTake.Get_Stock_Info(db, intCompanyID, strWhere, strOrder)
    End Function
    Private Function GetDailyCountInfo(ByVal db As DBsetting, ByVal strWhere As String, ByVal strOrder As String) As DataSet
        ' Same as Get_Cycle but always for g_CompanyID instead of a passed company.
        Return objStockTake.Get_Stock_Info(db, g_CompanyID, strWhere, strOrder)
    End Function
    Private Function GetStockTakeHeader(ByVal db As DBsetting, ByVal intCompanyID As Integer, ByVal strWhere As String, ByVal strOrder As String) As DataSet
        Return objStockTake.Get_StockTakeNo(db, intCompanyID, String.Empty)
    End Function
    Private Function LookupStockTake(ByVal db As DBsetting, ByVal strWhere As String, ByVal strOrder As String) As DataSet
        Return objStockTake.Get_Stock_Info(db, g_CompanyID, String.Empty, strOrder)
    End Function
    Private Function LookupStockLevelRTxnNo(ByVal db As DBsetting, ByVal intCompanyID As Integer, ByVal strWhere As String, ByVal strOrder As String) As DataSet
        Return objStockTake.Get_StockTakeNo(db, intCompanyID, String.Empty)
    End Function
    ''' <summary>The item of a serial number (or an item code) at the company.</summary>
    Private Function Get_ItemCode(ByVal db As DBsetting, ByVal strCode As String, ByVal intCompanyID As Integer) As DataSet
        ' The three serial lookups all call Common.LookupItemBySerialNo with the same arguments,
        ' so they return the same data.
        Return Common.LookupItemBySerialNo(db, strCode, intCompanyID)
    End Function
    Private Function SearchSerialNo(ByVal db As DBsetting, ByVal strSerialNo As String, ByVal intCompanyID As Integer) As DataSet
        Return Common.LookupItemBySerialNo(db, strSerialNo, intCompanyID)
    End Function
    Private Function LookupItemBySerialNoItemCodeLocation(ByVal db As DBsetting, ByVal strSerialNo As String, ByVal intCompanyID As Integer) As DataSet
        Return Common.LookupItemBySerialNo(db, strSerialNo, intCompanyID)
    End Function
    ''' <summary>The item's units and their rates; False when the item has none for the unit.</summary>
    Private Function GetUOMRate(ByVal db As DBsetting, ByVal strItemCode As String, ByVal strUOM As String, ByRef dsRate As DataSet) As Boolean
        ' Item and unit go in as parameters, not joined into the SQL text, so quotes in codes
        ' don't change the query.
        Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM BaseUOMRecord WHERE ItemCode = @ItemCode AND UOM = @UOM", db.DBConnection)
        da.SelectCommand.Parameters.AddWithValue("@ItemCode", strItemCode)
        da.SelectCommand.Parameters.AddWithValue("@UOM", strUOM)
        ' dsRate is replaced on every call, so the caller never keeps rates from an earlier item,
        ' even when nothing matches.
        dsRate = New DataSet
        ' Fill opens the connection if it is closed and closes it again afterwards; a connection
        ' that is already open stays open.
        da.Fill(dsRate, "BaseUOMRecord")
        ' With no matching row the method returns False and dsRate holds an empty BaseUOMRecord
        ' table.
        Return dsRate.Tables(0).Rows.Count > 0
    End Function
    ''' <summary>The item search's where clause (the codes found by the keyword).</summary>
    Private Function SearchItemSQL(ByVal db As DBsetting, ByVal strKeyword As String, ByVal strCompanyID As String) As SearchItemResult
        Dim r As New SearchItemResult
        ' strCompanyID goes through CInt, so non-numeric text throws before any lookup.
        Dim ds As DataSet = Common.LookupItembyKeyword(db, CInt(strCompanyID), strKeyword)
        Dim sb As New Text.StringBuilder
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
            For Each dr As DataRow In ds.Tables(0).Rows
                ' Codes are joined with commas, with no comma before the first. Three codes give
                ' three QuotedStr pieces separated by two commas, ready for an IN list.
                If sb.Length > 0 Then sb.Append(",")
                ' Each result row must have an ItemCode column; a missing column throws.
                sb.Append(QuotedStr(dr("ItemCode").ToString))
            Next
        End If
        r.strWhereClause = sb.ToString
        ' bStatus is True only when at least one code was found, so an empty keyword result gives
        ' an empty clause and False.
        r.bStatus = sb.Length > 0
        Return r
    End Function
#End Region

End Class
