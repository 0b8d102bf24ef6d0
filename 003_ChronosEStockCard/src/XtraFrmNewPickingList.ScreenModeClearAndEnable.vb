' Sets up and resets a sales picking list entry form: it binds lookups, builds the in-memory
' tables behind the UOM lookup and the picking-list history grid, clears each panel, and enables
' buttons and entry fields by document status. InitData binds lookups and then enables controls
' for an empty status, while ClearScreen rebuilds the lookup and history tables before clearing
' the customer, reserve, detail, transaction and search sections. InitScreenMode reads
' m_dsRHS.Tables(0), so ClearScreen (through CreateLHSGridTableStyle) must have created that table
' first. m_TxnNo is shared state: InitScreenMode sets it and EnableControl reads it to decide
' whether Confirm is available.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports DevExpress.XtraEditors.ItemForms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTab
Imports System.IO.Ports
Imports System.Threading

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Declaration Variables"

    Private m_dsSalesPickingMaster As DataSet
    Private m_dsRepSalesInCharge As DataSet
    Private m_dsRepCustomer As DataSet
    Private m_dsRepSalesType As DataSet

    Private m_dsItemUOM As DataSet
    Private m_dsRHS As DataSet


    Private m_TxnNo As Integer
    Private m_LockRowID As String
    Private m_clsResultAdvancedSearchSales As clsResultAdvancedSearchSales
#End Region

#Region "Controls"
#End Region

#Region "Initialize Screen Mode and Screen Info"
    ''' <summary>
    ''' Acts only in View mode with non-null screen info: the info's TxnNo becomes the document
    ''' number in m_LockRowID and RevTxnNo becomes m_TxnNo. A blank document number or a revision of
    ''' -1 leaves the screen as it was.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)

        If ScreenMode = ScreenMode.View Then
            If Not InitScreenInfo Is Nothing Then
                m_LockRowID = InitScreenInfo.TxnNo
                m_TxnNo = InitScreenInfo.RevTxnNo

                If m_LockRowID.Trim() <> String.Empty AndAlso m_TxnNo <> -1 Then
                    ' The row takes the history table's schema but is never added to it; it only
                    ' carries DocNo, TxnNo and the related SO number into GetTxnMasterRow.
                    Dim oDataRow As DataRow = m_dsRHS.Tables(0).NewRow

                    oDataRow(Column.DocNo) = m_LockRowID
                    oDataRow(Column.TxnNo) = m_TxnNo
                    oDataRow(Column.SONO) = SalesComm.GetSOForParticularTxn(gcfHandler.DBSetting, TransactionType.PL, m_TxnNo.ToString())

                    GetTxnMasterRow(oDataRow)

                    oDataRow = Nothing
                    ' EnableControl runs after GetTxnMasterRow, so it reads whatever Passing holds
                    ' once the master row has been loaded.
                    EnableControl(Passing)
                End If

            End If
        End If

    End Sub
#End Region

#Region "Clear Search Panel"
    Protected Sub ClearSearchPanel()
        txtSearchSoNo.Text = String.Empty
        ' Each lookup cleared in this file is set to Nothing and then to an empty string, so the
        ' editor goes through a null value before ending on empty text.
        glkPickingList.EditValue = Nothing
        glkPickingList.EditValue = String.Empty
        glkSearchCustomer.EditValue = Nothing
        glkSearchCustomer.EditValue = String.Empty
        gcTxnList.DataSource = Nothing
        ' A new result object drops any criteria kept from an earlier advanced search.
        m_clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales
    End Sub
#End Region

#Region "Add Restrict Keyboard Input"
    ''' <summary>
    ''' Adds no keystroke handlers at present, although ClearScreen still calls it as its last step.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
    End Sub
#End Region

#Region "Init Data"
    Protected Sub InitData()
        BindLookupToGrid()

        ' An empty status reaches Case Else in EnableControl: Void, Print, Confirm and Convert are
        ' off, Auto Pick and Save are on, and entry is enabled.
        EnableControl(String.Empty)
    End Sub
#End Region

#Region "Clear Screen"
    Protected Sub ClearScreen()
        HyperLinkEditAttachment.EditValue = gcstrMoreInfoNULL
        HyperLinkAddMoreInfo.EditValue = gcstrMoreInfoNULL

        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

        ' Both table builders run before the clears; ClearSearchPanel, called later here, sets
        ' gcTxnList.DataSource to Nothing, so the history grid is left unbound after ClearScreen.
        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()

        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ClearSearchPanel()
        AddRestrictKeyStroke()

    End Sub
#End Region

#Region "Clear Grid Detail"
    ''' <summary>
    ''' Replaces the master dataset with one placeholder row and the detail dataset with an empty
    ''' copy of its schema. The main grid is unbound first, so it never shows the discarded data.
    ''' </summary>
    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing

        m_dsSalesPickingMaster = Nothing
        clsNewSalesPicking.FillSalesPickingMasterScheme(m_dsSalesPickingMaster)
        Dim oDataRow As DataRow
        oDataRow = m_dsSalesPickingMaster.Tables(0).NewRow
        Common.AddDBNullValueIntoDataRow(oDataRow)
        ' With an empty DocNo and Void set to False, the placeholder row stands for an unsaved,
        ' non-voided document.
        oDataRow(Column.DocNo) = String.Empty
        oDataRow(Column.Void) = False
        m_dsSalesPickingMaster.Tables(0).Rows.Add(oDataRow)

        m_dsSalesPickingDetail = Nothing
        m_dsSalesPickingDetail = New DataSet
        clsNewSalesPicking.FillSalesPickingDetailScheme(m_dsSalesPickingDetail)

        AddFormatToGridColumn()
    End Sub

#End Region

#Region "RemoveAttachment"
    ''' <summary>
    ''' A Nothing table does nothing. Deleted rows are skipped because their fields cannot be read,
    ''' and rows with no AttachmentName are skipped too. Every other row has its disk file deleted
    ''' by AutoID, and CLng throws if that AutoID is DBNull.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each rowResult As DataRow In attachment.Rows
                If rowResult.RowState <> DataRowState.Deleted Then
                    If Not Convert.IsDBNull(rowResult(Column.AttachmentName)) Then
                        gcfHandler.DeleteDiskFile(CLng(rowResult(Column.AutoID)))
                    End If
                End If
            Next
        End If
    End Sub
#End Region

#Region "Reset Grid Detail"
    'Reset Grid Detail After some grid action taken
    Protected Sub ResetGridLookup()
        glkItem.EditValue = Nothing
        glkItem.EditValue = String.Empty
    End Sub

#End Region

#Region "Bind Lookup to Grid Event"
    ''' <summary>
    ''' Fills every lookup on the form. The entry customer lookup (flag True) stores its data in
    ''' m_dsRepCustomer, and the search customer lookup (flag False) stores its data in
    ''' m_dsRepSalesType.
    ''' </summary>
    Protected Sub BindLookupToGrid()

        'populate lookupedit in grid
        PopulateItemLookup(gcfHandler.DBSetting, 1, gcfHandler.Connection, glkItem, ItemType.Inventory)
        ResourceCommon.PopulateCurrencyLookup(gcfHandler.DBSetting, glkCurrency)
        ResourceCommon.PopulateSalesInChargeLookup(gcfHandler.DBSetting, gcfHandler.Connection, glkSalesInCharge, m_dsRepSalesInCharge)
        ResourceCommon.PopulatePaymentTermLookup(gcfHandler.DBSetting, glkPaymentTerm)
        ResourceCommon.PopulateCustomerLookup(gcfHandler.DBSetting, gcfHandler.Connection, glkCustomer, m_dsRepCustomer, True)

        ResourceCommon.PopulateSalesPickingLookup(gcfHandler.DBSetting, gcfHandler.Connection, glkPickingList)

        ResourceCommon.PopulateCustomerLookup(gcfHandler.DBSetting, gcfHandler.Connection, glkSearchCustomer, m_dsRepSalesType, False)

        ResourceCommon.PopulateOperationTaskLookup(gcfHandler.DBSetting, gcfHandler.Connection, glkOperationTask)
        ResourceCommon.PopulateOperationUserLookup(gcfHandler.DBSetting, gcfHandler.Connection, glkPickBy)
        ResourceCommon.PopulatePriorityLookup(gcfHandler.DBSetting, gcfHandler.Connection, glkPriority)
    End Sub
#End Region

#Region "Clear Transaction"
    Protected Sub ClearTxn()
        'temporary assign due to task not clear: 1502-Multi-Contact Support
        glkPriority.EditValue = Nothing
        glkPriority.EditValue = String.Empty

        MemoRemark.Text = String.Empty
        'End temporary assign due to task not clear: 1502-Multi-Contact Support
    End Sub
#End Region

#Region "Enable Entry"
    ''' <summary>
    ''' Lock True enables the entry controls and the detail grid; False disables them. Only
    ''' txtRevision depends on Status: the literal "Void" enables it, any other value makes it
    ''' follow Lock, and gcstrNew then overrides both. Example: EnableEntry(True, gcstrNew) enables
    ''' most fields but turns off revision, priority, ship-same-as-bill, the customer form button
    ''' and Clear.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        glkPickBy.Enabled = Lock
        glkCurrency.Enabled = Lock
        glkPickingList.Enabled = Lock
        glkOperationTask.Enabled = Lock
        ChkShipSameBill.Enabled = Lock
        MemoRemark.Enabled = Lock
        glkPriority.Enabled = Lock


        If Status = "Void" Then
            txtRevision.Enabled = True

        End If

        If Status <> "Void" Then
            txtRevision.Enabled = Lock


        End If
        ' This check runs after the Lock assignments above, so a new document keeps these controls
        ' disabled even when Lock is True.
        If Status = gcstrNew Then
            txtRevision.Enabled = False

            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False


            'temporary assign due to task not clear: 1502-Multi-Contact Support

            glkPriority.Enabled = False


            'End temporary assign due to task not clear: 1502-Multi-Contact Support
        End If

        ' Reserve fields 1–12 and 15 follow Lock whatever the status.
        dtTxnDate.Enabled = Lock
        txtReserveCol1.Enabled = Lock
        txtReserveCol2.Enabled = Lock
        txtReserveCol3.Enabled = Lock
        txtReserveCol4.Enabled = Lock
        txtReserveCol5.Enabled = Lock
        txtReserveCol6.Enabled = Lock
        txtReserveCol7.Enabled = Lock
        txtReserveCol8.Enabled = Lock
        dtpReserveCol9.Enabled = Lock
        dtpReserveCol10.Enabled = Lock
        spnReserveCol11.Enabled = Lock
        spnReserveCol12.Enabled = Lock

        spnReserveCol11.Enabled = Lock
        spnReserveCol12.Enabled = Lock
        MemoReserveCol15.Enabled = Lock

        ' The grid's Editable flag follows the same Lock value as the editors, so a read-only
        ' status also blocks edits to detail rows.
        gv.OptionsBehavior.Editable = Lock


    End Sub
#End Region

#Region "Enable/Disable Control"
    ''' <summary>
    ''' Chooses button states from the document status and then calls EnableEntry. Voided, converted
    ''' and both revised statuses leave only Print usable. Any status not listed, including the
    ''' empty string used by InitData, is treated as editable with Print off.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)
        Select Case Status
            Case gcstrConfirmed
                cmdVoid.Enabled = True
                cmdAutoPick.Enabled = True
                cmdSaveLock.Enabled = True
                cmdPrint.Enabled = True
                ' Confirm is offered only when the saved transaction has rows. Example: m_TxnNo 5
                ' with a row count of 0 disables Confirm. When m_TxnNo is -1, cmdConfirm keeps
                ' whatever state it had before.
                If m_TxnNo <> -1 Then
                    If clsNewSalesPicking.GetRowCount(gcfHandler.DBSetting, m_TxnNo) > 0 Then
                        cmdConfirm.Enabled = True
                    Else
                        cmdConfirm.Enabled = False
                    End If
                End If
                cmdConvertTo.Enabled = False

                EnableOrDisableIfSONOExists(True)
                EnableEntry(True, Status)
            Case gcstrVoided
                ' Unlike the revised and converted cases, a plain voided document also disables
                ' the controls hosted in the Void and Pick Confirm layout items.
                lycVoid.Control.Enabled = False
                cmdVoid.Enabled = False
                cmdSaveLock.Enabled = False
                cmdAutoPick.Enabled = False
                cmdPrint.Enabled = True
                lycPickConfirm.Control.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = True
                EnableOrDisableIfSONOExists(False)
                EnableEntry(False, Status)
            Case gcstrVoided & "(Revised)", gcstrConverted
                cmdVoid.Enabled = False
                cmdAutoPick.Enabled = False
                cmdSaveLock.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(False)
                EnableEntry(False, Status)
            Case gcstrConfirmed & "(Revised)"
                cmdVoid.Enabled = False
                cmdAutoPick.Enabled = False
                cmdSaveLock.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(True)
                ' EnableEntry receives gcstrRevised rather than the status, so its "Void" and
                ' gcstrNew checks test that value while Lock False locks every field.
                EnableEntry(False, gcstrRevised)
            Case Else
                cmdVoid.Enabled = False
                cmdAutoPick.Enabled = True
                cmdSaveLock.Enabled = True
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(True)
                EnableEntry(True, Status)

        End Select

    End Sub

#End Region

#Region "CreateItemUOMTableStyle"
    ''' <summary>
    ''' Creates the dataset once and adds the UOM lookup table only when the dataset has no tables,
    ''' then clears its rows on every call. The lookup therefore starts empty each time the screen
    ''' is cleared.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()
        If m_dsItemUOM Is Nothing Then
            m_dsItemUOM = New DataSet
        End If

        If m_dsItemUOM.Tables.Count = 0 Then
            m_dsItemUOM.Tables.Add(Reserve.ItemUOMLookup)
            m_dsItemUOM.Tables(Reserve.ItemUOMLookup).Columns.Add(Column.UOM)
            m_dsItemUOM.Tables(Reserve.ItemUOMLookup).Columns.Add(Column.ItemUOM)
        End If

        If m_dsItemUOM.Tables.Contains(Reserve.ItemUOMLookup) Then
            m_dsItemUOM.Tables(Reserve.ItemUOMLookup).Clear()
        End If


        Dim dvItemUOM As DataView
        Dim oDataColumn(2) As DataColumn
        Dim dvmItemUOM As DataViewManager

        oDataColumn(0) = m_dsItemUOM.Tables.Item(Reserve.ItemUOMLookup).Columns.Item(Column.UOM)
        oDataColumn(1) = m_dsItemUOM.Tables.Item(Reserve.ItemUOMLookup).Columns.Item(Column.ItemUOM)

        ' The key is cleared before the two-column UOM/ItemUOM key is applied, so no earlier key
        ' constraint remains on the table.
        m_dsItemUOM.Tables.Item(Reserve.ItemUOMLookup).PrimaryKey = Nothing
        m_dsItemUOM.Tables.Item(Reserve.ItemUOMLookup).PrimaryKey = oDataColumn

        dvmItemUOM = New DataViewManager(m_dsItemUOM)
        dvItemUOM = dvmItemUOM.CreateDataView(m_dsItemUOM.Tables.Item(Reserve.ItemUOMLookup))
        RepUOM.DataSource = Nothing
        ' The repository editor is rebound to a fresh view over the same table. It shows ItemUOM
        ' and stores UOM as the value, with the UOM column hidden from the dropdown.
        RepUOM.DataSource = dvItemUOM

        RepUOM.View.Columns.Item(Column.UOM).Visible = False
        RepUOM.View.Columns.Item(Column.ItemUOM).OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns.Item(Column.ItemUOM).OptionsColumn.ReadOnly = True
        RepUOM.DisplayMember = Column.ItemUOM
        RepUOM.ValueMember = Column.UOM

        RepUOM.View.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode.Never

    End Sub
#End Region

#Region "CreateLHSGridTableStyle"
    ''' <summary>
    ''' Builds the history table (document number, revision, date, void flag, SO number) once. The
    ''' columns are added by name only, so they are string columns. Existing rows are kept; only the
    ''' grid binding and captions are refreshed.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()

        If m_dsRHS Is Nothing Then
            m_dsRHS = New DataSet
        End If

        If m_dsRHS.Tables.Count = 0 Then
            m_dsRHS.Tables.Add(Reserve.SalesPickingListHistory)
            m_dsRHS.Tables(Reserve.SalesPickingListHistory).Columns.Add(Column.DocNo)
            m_dsRHS.Tables(Reserve.SalesPickingListHistory).Columns.Add(Column.TxnNo)
            m_dsRHS.Tables(Reserve.SalesPickingListHistory).Columns.Add(Column.TxnDate)
            m_dsRHS.Tables(Reserve.SalesPickingListHistory).Columns.Add(Column.Void)
            m_dsRHS.Tables(Reserve.SalesPickingListHistory).Columns.Add(Column.SONO)
        End If

        Dim dvRHS As DataView
        Dim dvmRHS As New DataViewManager(m_dsRHS)

        dvRHS = dvmRHS.CreateDataView(m_dsRHS.Tables(0))

        gcTxnList.DataSource = dvRHS
        ' ForceInitialize creates the grid columns from the new data source, so the caption
        ' lookups by column name below can find them.
        gcTxnList.ForceInitialize()
        'Set A few GridView RHS Column's Property
        GridViewTxnList.Columns(Column.DocNo).Caption = "Sales Picking List No"
        GridViewTxnList.Columns(Column.TxnNo).Caption = "Sales Picking List Rev"
        GridViewTxnList.Columns(Column.TxnDate).Caption = "Sales Picking List Date"
        GridViewTxnList.Columns(Column.Void).Caption = "Void"

        GridViewTxnList.Columns(Column.SONO).Caption = "SONO"


        GridViewTxnList.BestFitColumns()

    End Sub
#End Region

#Region "Check Data Existence and Correctness"
    ''' <summary>
    ''' Returns True when confirmation may go ahead. Pending grid edits are posted first so the
    ''' check sees the current detail rows. When the check returns a dataset and blnExist comes back
    ''' True, obsolete pick rows are removed, the validation results are loaded into the screen, and
    ''' False is returned. A Nothing result, or blnExist False, returns True.
    ''' </summary>
    Private Function DataCheckingBeforeConfirm() As Boolean

        Dim dsSearch As DataSet = Nothing
        Dim blnExist As Boolean = False

        Dim blnExit As Boolean = True

        gv.PostEditor()
        gv.UpdateCurrentRow()
        dsSearch = clsDataChecking.IsTxnDataIsCorrect(gcfHandler.DBSetting, TransactionType.PL, m_dsSalesPickingDetail, gcfHandler.Connection, blnExist)


        If Not dsSearch Is Nothing Then
            If blnExist Then
                blnExit = False
                RemoveObsoletePickRow(m_dsSalesPickingDetail)
                PopulateValidateStockIntoDateSet(dsSearch, True)
                Me.Cursor = Cursors.Default
            End If
        End If
        ' The editor is posted again after validation may have changed the detail rows, so the
        ' returned value matches what the grid shows.
        gv.PostEditor()
        Return blnExit
    End Function


#End Region

End Class
