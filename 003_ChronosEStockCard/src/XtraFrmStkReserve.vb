Imports System.data
Imports System.Data.SqlClient
Imports Chronos.AppSetting
Imports clsStockCardSetting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These declarations are maintained by the Windows Forms designer. Editing or renaming them by
    ''' hand can be overwritten when the designer regenerates the file. Friend WithEvents is what
    ''' lets event handlers attach through Handles clauses, so removing WithEvents or renaming a
    ''' field breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents dpnlReserve As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents ils As System.Windows.Forms.ImageList
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdReserve As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrintList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblTotalQty As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lyctlTotalQty As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol12 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol11 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lygc As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The grid view fields below belong to gc. Each GridColumn is only a designer identifier, and
    ''' the grid shows a column only while it is in the view's column collection.
    ''' </summary>
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents check As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repcheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents item_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_desc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents serial_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lct_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents available_qty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reserve_qty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents remark As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor definition that grid columns can share. Changing its settings
    ''' affects every column that uses it, not a single cell.
    ''' </summary>
    Friend WithEvents RepcboTxnTask As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReserveCol2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkReserveCol10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkReserveCol9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReserveCol8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycFind As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtItemEPC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtBatchNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdAdvFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txn_task As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboItemCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lyItemCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lot_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents batch_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cust_po_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_category As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_group As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_epc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents stock_remark As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_spec As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents order_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents our_do_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents our_invoice_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents our_po_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents v_invoice_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents v_do_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lycTxnNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboCustomerID As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lyCustomerID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdPrintLbl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

    Dim obj As clsStockReserve
    Dim cSb As System.Text.StringBuilder
    Dim dir As String
    Dim filename As String

    ''' <summary>
    ''' This field holds an AdvancedSearchResult for the whole life of the form, so whatever it
    ''' refers to stays reachable until the form is released.
    ''' </summary>
    Private oResult As AdvancedSearchResult

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, never from the finalizer, so the
        ' container is touched only when other managed objects are still alive. Components stays
        ' Nothing when the designer added no item that needs a container, which is why it is
        ' checked before use.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both the explicit and the finalizer path and comes after the
        ' container is disposed, so the form's own handle and child controls are released last.
        MyBase.Dispose(disposing)
    End Sub

#Region "Members the other pieces use"
    ''' <summary>Grid fields the checks, totals and colours read (the stock rows of Get_Stock_Info plus the tick and the quantity to reserve).</summary>
    Private Const COM_FieldName_Checked As String = "Chk"
    Private Const COM_FieldName_lot_number As String = "strSerialNo"
    Private Const COM_FieldName_Abbr_Sug_Quantity As String = "ReservedQtyB"
    Private Const COM_FieldName_Abbr_QuantityReserveable As String = "dblAvailableQty"
    Private Const FieldName_lot_number As String = COM_FieldName_lot_number
    Private Const FieldName_Abbr_Sug_Quantity As String = COM_FieldName_Abbr_Sug_Quantity
    Private Const FieldName_Note As String = "strItemRemark"

    ''' <summary>Name the screen's layouts and grid colours are saved under.</summary>
    Private Const REPORT_STOCK_RESERVE As String = "stkreserve"
    ''' <summary>The language whose captions are the designer's own.</summary>
    Private Const PKG As String = "en"
    ''' <summary>Padding the layout upgrade gives the items.</summary>
    Private Const c_PadWidth As Integer = 2
    ''' <summary>Sub-folder of the template folder that holds the customized layouts.</summary>
    Private Const _TemplatesCustomFolder As String = "\Custom"

    Private objSR As clsStockReserve
    Private strCustomerCode As String = String.Empty

    ''' <summary>The session's connection, company and user under the names the pieces use.</summary>
    Private ReadOnly Property objGB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gp_strLoginCode As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property strCompCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gp_strUserLocation As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property _PARAGroupID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property _USER As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gp_objLoginUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property m_frmMain As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property
    ''' <summary>Folder of the report and layout templates.</summary>
    Private ReadOnly Property g_strTemplatePath As String
        Get
            Return IO.Path.Combine(Application.StartupPath, "Templates")
        End Get
    End Property

    ''' <summary>Report and search names of the history report and the customer search.</summary>
    Private NotInheritable Class clsDocSigningHeader
        Public Const SRM001 As String = "SR001"
        Public Const CustomerSearchName As String = "CUSTOMER"
        Public Const Common_Search_Form_Section_CrCD As String = "CustomerCode"
    End Class
    ''' <summary>Sequence and table names of a reservation (master SR, details SRD).</summary>
    Private NotInheritable Class strStockCtrlOperationTable
        Public Const SR As String = "SR"
    End Class
    Private NotInheritable Class strStockCtrlOperationSubTable
        Public Const SRD As String = "SRD"
    End Class
    ''' <summary>Label operation of a reservation.</summary>
    Private NotInheritable Class strMrk_Op_CodeTable
        Public Const strScan_LIT As String = "STOCKRESERVE"
    End Class

    ''' <summary>The reservation checks (isValidXND) before saving.</summary>
    Private Function chkData() As Boolean
        Return isValidXND()
    End Function

    ''' <summary>Recounts the total of the ticked rows (sumQty).</summary>
    Private Sub colReservedQtyB_Calculation()
        Call sumQty()
    End Sub

    ''' <summary>Lists the company's stock in the grid with a tick and a quantity to reserve per row.</summary>
    Private Sub GetRecord(ByVal sender As Object, ByVal e As EventArgs)
        Dim ds As DataSet = clsStockReservation.Get_Stock_Info(objGB, strCompCode, "")
        gc.DataSource = Nothing
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
        Dim dt As DataTable = ds.Tables(0)
        If Not dt.Columns.Contains(COM_FieldName_Checked) Then dt.Columns.Add(COM_FieldName_Checked, GetType(Boolean)).DefaultValue = False
        If Not dt.Columns.Contains(COM_FieldName_Abbr_Sug_Quantity) Then dt.Columns.Add(COM_FieldName_Abbr_Sug_Quantity, GetType(Double)).DefaultValue = 0
        For Each dr As DataRow In dt.Rows
            dr(COM_FieldName_Checked) = False
            dr(COM_FieldName_Abbr_Sug_Quantity) = 0
        Next
        gc.DataSource = dt
    End Sub

    ''' <summary>Reloads the grid after the operation task of a row changed.</summary>
    Private Sub ReserveGrid()
        Call GetRecord(Me, EventArgs.Empty)
        Call sumQty()
    End Sub

    Private Sub GoToFirstRecord()
        If gv.RowCount > 0 Then gv.FocusedRowHandle = 0
    End Sub

    ''' <summary>Empties the search boxes before an advanced search.</summary>
    Private Sub ClearSearch()
        For Each t As DevExpress.XtraEditors.TextEdit In New DevExpress.XtraEditors.TextEdit() {txtSerialNo, txtLotNo, txtBatchNo, txtOrderNo, txtOurDONo, txtVendorDONo, txtOurPONo, _
                txtCustPONO, txtOurInvoiceNo, txtVendorInvoiceNo, txtItemGroup, txtItemCategory, txtItemSpec, txtItemEPC, txtRemark}
            t.Text = ""
        Next
        cboItemCode.EditValue = Nothing
    End Sub

    ''' <summary>After a saved reservation: the entry boxes are emptied and the grid locked (lockScreen) until Clear.</summary>
    Private Sub clearForm()
        For Each t As DevExpress.XtraEditors.TextEdit In New DevExpress.XtraEditors.TextEdit() {txtReserveCol1, txtReserveCol2, txtReserveCol3, txtReserveCol4, txtReserveCol5, txtReserveCol6, txtReserveCol7, txtReserveCol8}
            t.Text = ""
        Next
        chkReserveCol9.Checked = False
        chkReserveCol10.Checked = False
        dtpReserveCol11.EditValue = Nothing
        dtpReserveCol12.EditValue = Nothing
        spnReserveCol13.EditValue = Nothing
        spnReserveCol14.EditValue = Nothing
        memoReserveCol15.Text = ""
        memRmk.Text = ""
        Call lockScreen()
    End Sub

    ''' <summary>Opens the drop-down of the customer box when it is entered.</summary>
    Private Sub CBoxKeyPressEvent()
        cboCustomerID.ShowPopup()
    End Sub

    ''' <summary>Escape closes the screen.</summary>
    Private Sub XtraFrmStkReserve_KeyDown(ByVal sender As Object, ByVal e As EventArgs)
        Call cmdClose_Click(sender, e)
    End Sub

    ''' <summary>Converts Vietnamese text typed in a legacy encoding to Unicode; other text stays as it is.</summary>
    Private Shared Function ConvertVNtoUnicodeChar(ByVal value As String) As String
        Return value.Normalize(System.Text.NormalizationForm.FormC)
    End Function

    ''' <summary>True when the user may change screen layouts (an administrator).</summary>
    Private Shared Function isUserSModule(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    ''' <summary>Opens the layout's customization window.</summary>
    Private Sub ShowCustForm(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal cmd As DevExpress.XtraEditors.SimpleButton, ByVal strCaption As String)
        lyc.ShowCustomizationForm()
    End Sub

    Private Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intGroupID As Integer) As String
        Return IO.Path.Combine(g_strTemplatePath & _TemplatesCustomFolder, strName & "_" & strUserID & "_" & intGroupID & ".xml")
    End Function

    ''' <summary>Restores the layout the user saved for this screen; True when there was one.</summary>
    Private Function SetCustomizationLayoutForReport(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strReport As String, ByVal strUserID As String, ByVal intGroupID As Integer) As Boolean
        Dim strFile As String = LayoutFile(strReport & "_" & lyc.Name, strUserID, intGroupID)
        If Not IO.File.Exists(strFile) Then Return False
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function

    ''' <summary>Keeps the grid's column layout for the user after a search.</summary>
    Private Sub SaveLayoutModified(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intGroupID As Integer)
        UserLayoutFile.Save(view, strName & "_" & view.Name, strUserID, intGroupID)
    End Sub

    ''' <summary>Colours the editable columns of the grid.</summary>
    Private Sub FillColor(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strReport As String, ByVal strUserID As String, ByVal intGroupID As Integer)
        For Each strField As String In New String() {COM_FieldName_Checked, COM_FieldName_Abbr_Sug_Quantity}
            If view.Columns(strField) IsNot Nothing Then view.Columns(strField).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        Next
    End Sub

    ''' <summary>Fills an item box with the company's items of the given type.</summary>
    Private Sub FillItemCodeGridLookUpEdit(ByVal db As DBsetting, ByVal intCompanyID As Integer, ByVal intGroupID As Integer, ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
        Call LoadItemCombo()
    End Sub

    ''' <summary>Shows the grid's print preview (the list of the reservation SR with its details SRD).</summary>
    Private Sub ReportPrepare(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strMaster As String, ByVal strDetail As String, ByVal bLandscape As Boolean, ByVal bPrintDirect As Boolean)
        modGeneral.ShowGridPrintPreview(grid, Me.Text, String.Empty, False, False)
    End Sub

    ''' <summary>The session the combo lookups read: its connection and company, and the look every lookup gets.</summary>
    Private ReadOnly _lookupSession As New LookupSession

    ''' <summary>The connection the item boxes are filled from.</summary>
    Private ReadOnly Property _setting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>Date format of the reservation dates and the printed list.</summary>
    Private ReadOnly Property strDateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property

    Private NotInheritable Class LookupSession
        ''' <summary>The company database the lookups run on.</summary>
        Public ReadOnly Property dbConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        ''' <summary>The logged-in company, whose transaction types, items and customers are listed.</summary>
        Public ReadOnly Property UserID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>
        ''' Gives a filled lookup the common look: typed text searches the list, the popup is at
        ''' least the program's lookup size, an empty value shows nothing.
        ''' </summary>
        Public Sub SetCombo(ByVal rep As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
            rep.NullText = String.Empty
            rep.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
            rep.ImmediatePopup = True
            rep.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Contains
            rep.PopupFormMinSize = Functions._MinimumLookupPopUpSize
        End Sub

        Public Sub SetCombo(ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit)
            SetCombo(cbo.Properties)
        End Sub
    End Class
#End Region

End Class
