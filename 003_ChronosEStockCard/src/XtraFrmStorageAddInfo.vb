' A dialog that collects an item, its unit, a quantity, and counts of serials and locations, plus
' a grid of extra fields bound to AdditionalDataset. On load it localizes the screen and binds the
' field grid, loading the IN fields in serial_item mode. It then fills the item, transaction-task,
' currency and lookup lists, copies the caller's values into the controls, and accepts all changes
' so that only later edits count. Picking an item copies the item's details into the TEXT field
' rows and sets condition dates on the SrItemTxn rows, while grid edits are checked by field type
' and missing dropdown values may be added after confirmation. Accept checks the expiry and
' manufacturing dates and writes the quantity and counts back to the properties the caller reads,
' and closing with unsaved grid edits asks whether to keep them.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports ChrStr

Partial Public Class XtraFrmStorageAddInfo

#Region "Public Variable"
    '******************For Item Packing*******************************************
    Private sTableMode As String
    ''' <summary>
    ''' Packing rows from the caller; when present, CustomRowCellEdit fills the product-code
    ''' dropdown from them once.
    ''' </summary>
    Private apItemPacking As DataSet
    ''' <summary>
    ''' Passed untouched to the layout setup screen that cmdSetup opens.
    ''' </summary>
    Private wcControlChangesList As Hashtable


    ''' <summary>
    ''' The item code, unit, quantity and two counts are in/out values. The caller sets them before
    ''' Load, AssignValueToControls copies them into the boxes, and cmdAccept writes the quantity
    ''' and counts back.
    ''' </summary>
    Private _stritemcode As String
    Private _dblstoreqty As Double
    Private _stritemuom As String
    Private _intSerialRequired As Integer
    Private _intlocationrequired As Integer

    ''' <summary>
    ''' Cached item list; PopulateItemLookup reloads it only when it is missing or has no rows.
    ''' </summary>
    Private dsItemDataSet As DataSet
    ''' <summary>
    ''' Cached unit list for the chosen item; PopulateItemUOMLookup reloads it only when it is
    ''' missing or has no rows.
    ''' </summary>
    Private dsItemUOMDataset As DataSet

#End Region

#Region "Private Variable"

#Region "Declare Repository Item"
    ''' <summary>
    ''' Editors the grid can give to a Value cell. Load registers them with the grid control, and
    ''' CustomRowCellEdit picks one per row.
    ''' </summary>
    Private RepostryItemDateEdit As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private RepositoryItemCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private RepositoryItemSpinEdit As New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Private RepositoryItemLookupEdit As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private RepositoryItemTxnOPE As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepositionCurrency As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Transaction-task list loaded by FillSrTxnType; its first table feeds the
    ''' RepositoryItemTxnOPE dropdown.
    ''' </summary>
    Private cpSrTxnType As DataSet = Nothing
    Private RepositionSupCode As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepositionCusCode As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepositionText1 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepositionCusProcode As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepositionProCode As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepositionText2 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Plain text editor for rows without a list; its MaxLength is reset for each row from the
    ''' column size in the database.
    ''' </summary>
    Private RepositoryText As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
#End Region

#Region "DeclareVariables"

    ''' <summary>
    ''' Each flag is set once its list has been loaded, so FillLookup won't query again even when
    ''' the list came back empty. bProCodeFilled is also set when the packing rows fill the product
    ''' list.
    ''' </summary>
    Private bSupCodeFilled As Boolean = False
    Private bCusCodeFilled As Boolean = False
    Private bProCodeFilled As Boolean = False
    Private bCustomProCodeFilled As Boolean = False
    Private bTxnOPEFilled As Boolean = False
    Private bACtionCodeFilled As Boolean = False

    ''' <summary>
    ''' Starts as an empty set, which FillCurrency replaces with the loaded currencies before
    ''' LoadInRepositoryCombo reads it.
    ''' </summary>
    Private dsCurrency As DataSet = New DataSet

    ''' <summary>
    ''' Set by the Cancel button so the Check methods skip their messages while the form closes.
    ''' </summary>
    Private isCancelButtonClick As Boolean = False

#End Region

#End Region

#Region "Public property"

    ''' <summary>
    ''' Chooses where the field rows come from: item_packing keeps the caller's AdditionalDataset,
    ''' and serial_item loads the IN fields in GetItemAddInfo.
    ''' </summary>
    Public Property TableMode() As String
        Get
            Return sTableMode
        End Get
        Set(ByVal value As String)
            sTableMode = value
        End Set
    End Property

    Public Property ItemPackingDataset() As DataSet
        Get
            Return apItemPacking
        End Get
        Set(ByVal value As DataSet)
            apItemPacking = value
        End Set
    End Property

    ''' <summary>
    ''' Hashtable handed on to the layout setup screen as its list of layout changes.
    ''' </summary>
    Public Property LayoutControlChangesList() As Hashtable
        Get
            Return wcControlChangesList
        End Get
        Set(ByVal value As Hashtable)
            wcControlChangesList = value
        End Set
    End Property

    Public Property ItemCode() As String
        Get
            Return _stritemcode
        End Get
        Set(ByVal value As String)
            _stritemcode = value
        End Set
    End Property

    Public Property StoreQty() As Double
        Get
            Return _dblstoreqty
        End Get
        Set(ByVal value As Double)
            _dblstoreqty = value
        End Set
    End Property

    Public Property ItemUOM() As String
        Get
            Return _stritemuom
        End Get
        Set(ByVal value As String)
            _stritemuom = value
        End Set
    End Property

    ''' <summary>
    ''' Serials per location; cmdAccept reads it back from txtSerialRequired.
    ''' </summary>
    Public Property SerialNoRequired() As Integer
        Get
            Return _intSerialRequired
        End Get
        Set(ByVal value As Integer)
            _intSerialRequired = value
        End Set
    End Property

    Public Property LocationRequired() As Integer
        Get
            Return _intlocationrequired
        End Get
        Set(ByVal value As Integer)
            _intlocationrequired = value
        End Set
    End Property

    Public Property itemDataSet() As DataSet
        Get
            Return dsItemDataSet
        End Get
        Set(ByVal value As DataSet)
            dsItemDataSet = value
        End Set
    End Property

    Public Property ItemUOMDataset() As DataSet
        Get
            Return dsItemUOMDataset
        End Get
        Set(ByVal value As DataSet)
            dsItemUOMDataset = value
        End Set
    End Property

    ''' <summary>
    ''' Field rows shown in the grid. Load accepts all their changes last, so afterwards HasChanges
    ''' reflects only user edits, which the close prompt relies on.
    ''' </summary>
    Public Property AdditionalDataset() As DataSet

    ''' <summary>
    ''' Copies the chosen item's detail values into the TEXT-type field rows whose DtFieldName
    ''' equals a column name of the item detail result; other rows are left alone.
    ''' </summary>
    Private Sub FillAdditionalColumnByItemLookup()
        Dim dsItemLookupInfo As DataSet
        ' Needs ItemLookupEdit to hold a value, and both callers check that first.
        dsItemLookupInfo = Common.LookupItemDetailByItemCode(gbfConn, ItemLookupEdit.EditValue.ToString, gintCurrentCompanyID)
        ' With no detail table, or no row for the item, the field rows stay unchanged.
        If dsItemLookupInfo.Tables.Count = 0 Then Exit Sub
        If dsItemLookupInfo.Tables(0).Rows.Count = 0 Then Exit Sub

        Dim drrOldRow() As DataRow

        If Not AdditionalDataset Is Nothing Then
            If Not AdditionalDataset.Tables.Count <= 0 Then
                If AdditionalDataset.Tables.Contains(XTABLEADDITIONALCOLUMNFIELDINFO) Then
                    ' Only TEXT rows take values. For example, a row whose DtFieldName is barcode
                    ' gets the text of a detail column named barcode, read from the first detail
                    ' row.
                    drrOldRow = AdditionalDataset.Tables(XTABLEADDITIONALCOLUMNFIELDINFO).Select("DtFieldType='TEXT'")
                    If drrOldRow.Length > 0 Then

                        For Each rowNew As DataRow In drrOldRow
                            ' Each row is compared against every detail column by exact name; a
                            ' row whose name matches no column keeps its old value.
                            For Each colLookupInfo As DataColumn In dsItemLookupInfo.Tables(0).Columns
                                If rowNew("DtFieldName").ToString = colLookupInfo.ColumnName Then
                                    rowNew("DtFieldValue") = dsItemLookupInfo.Tables(0).Rows(0)(colLookupInfo).ToString
                                End If
                            Next
                        Next
                    End If
                    drrOldRow = Nothing
                End If
            End If
        End If
        dsItemLookupInfo = Nothing
    End Sub

#End Region

#Region "NoDuplicateSerialNumberExist"
    ''' <summary>
    ''' Returns 0 when the largest count of status-0 rows sharing one serial number is above
    ''' pintLocationRequired, and -1 otherwise, because the Boolean results convert that way to
    ''' Integer. The two validators test for a negative result.
    ''' </summary>
    Private Function NoDuplicateSerialNumberExist(ByVal pintLocationRequired As Integer) As Integer

        Dim objSerialCardMaster As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim rsSerialCardMaster As SqlClient.SqlDataReader
        Dim intSerialCardMaster As Integer

        ' Opens the shared connection for the reader; each branch closes the reader, disposes the
        ' command and closes the connection before it returns.
        gbfConn.OpenDB()

        objSerialCardMaster.Connection = gbfConn.DBConnection
        objSerialCardMaster.CommandType = CommandType.Text
        objSerialCardMaster.CommandText = SQL_FETCH_SERIAL_CARD_MASTER_PACK_LOC_QTY

        ' The query takes MAX over grouped counts wrapped in ISNULL, so it yields one row, holding
        ' 0 when no serial matches.
        rsSerialCardMaster = objSerialCardMaster.ExecuteReader

        rsSerialCardMaster.Read()

        If rsSerialCardMaster.HasRows Then
            ' Example: per-serial counts of 2, 5 and 3 give 5. With a limit of 4, 5 > 4 and 0 is
            ' returned; with a limit of 6 the result is -1.
            intSerialCardMaster = rsSerialCardMaster.GetInt32(0)
            If intSerialCardMaster > pintLocationRequired Then
                rsSerialCardMaster.Close()
                rsSerialCardMaster = Nothing

                objSerialCardMaster.Dispose()
                objSerialCardMaster = Nothing

                gbfConn.CloseDB()

                Return False
            Else
                rsSerialCardMaster.Close()
                rsSerialCardMaster = Nothing

                objSerialCardMaster.Dispose()
                objSerialCardMaster = Nothing

                gbfConn.CloseDB()

                Return True
            End If
        Else
            rsSerialCardMaster.Close()
            rsSerialCardMaster = Nothing

            objSerialCardMaster.Dispose()
            objSerialCardMaster = Nothing

            gbfConn.CloseDB()

            Return True
        End If
    End Function
#End Region

#Region "PopulateItemLookup()"
    ''' <summary>
    ''' Binds the item box to the cached item list, first loading and renaming that list only when
    ''' none is cached.
    ''' </summary>
    Public Sub PopulateItemLookup()
        If itemDataSet Is Nothing OrElse itemDataSet.Tables.Count <= 0 OrElse itemDataSet.Tables(0).Rows.Count <= 0 Then
            itemDataSet = Nothing
            ' A reload comes back with the query's column names, which the lines below rename to
            ' the names the screen binds to, for example item_c to ItemCode.
            itemDataSet = Common.LookupItem(gbfConn, gintCurrentCompanyID, False, -1)
            ' The replenishment-level column is dropped before binding, so the lookup does not
            ' carry it.
            itemDataSet.Tables(0).Columns.Remove(TBFLD_REPLENISHMENT_LEVEL)
            itemDataSet.Tables(0).Columns(TBFLD_STATUS_ID).ColumnName = XTABLECOL_STATUSID
            itemDataSet.Tables(0).Columns(TBFLD_ITEM_CODE).ColumnName = XTABLECOL_ITEMCODE
            itemDataSet.Tables(0).Columns(TBFLD_ITEM_BARCODE).ColumnName = XTABLECOL_ITEMBARCODE
            itemDataSet.Tables(0).Columns(TBFLD_ITEM_DESCRIPTION).ColumnName = XTABLECOL_ITEMDESC_EDITTEXT
            itemDataSet.Tables(0).Columns(TBFLD_ITEM_PRO_CODE).ColumnName = XTABLECOL_ITEM_PRO_CODE
            itemDataSet.Tables(0).Columns(TBFLD_ITEM_DEFAULT_UOM).ColumnName = XTABLECOL_ITEM_DEFAULT_UOM
            itemDataSet.Tables(0).Columns(TBFLD_FLAG_BATCH_CONTROL).ColumnName = XTABLECOL_FLAG_BATCH_CONTROL
        End If
        ' A dataset supplied by the caller is bound as it stands, so it must already use the
        ' screen names such as ItemCode.
        ItemLookupEdit.Properties.DataSource = itemDataSet.Tables(0)
        ItemLookupEdit.Properties.DisplayMember = XTABLECOL_ITEMCODE
        ItemLookupEdit.Properties.ValueMember = XTABLECOL_ITEMCODE
    End Sub
#End Region

#Region "PopulateItemUOMLookup()"

    ''' <summary>
    ''' Binds the unit box to the cached unit list, reloading the chosen item's units when none are
    ''' cached.
    ''' </summary>
    Public Sub PopulateItemUOMLookup()
        If ItemUOMDataset Is Nothing OrElse ItemUOMDataset.Tables.Count <= 0 OrElse ItemUOMDataset.Tables(0).Rows.Count <= 0 Then
            ItemUOMDataset = Nothing
            ' The reload passes ItemLookupEdit's text, so an item must already be chosen whenever
            ' the cache is empty.
            ItemUOMDataset = Common.LookupItemUOM(gbfConn, gintCurrentCompanyID, ItemLookupEdit.EditValue.ToString, False, Nothing)
            ' The conversion-rate column is removed and uom renamed to UOM, so display and value
            ' both use the unit code.
            ItemUOMDataset.Tables(0).Columns.Remove(TBFLD_CONVERSION_RATE_TO_BASE)
            ItemUOMDataset.Tables(0).Columns(TBFLD_ITEM_UOM_CODE).ColumnName = XTABLECOL_UOMCODE
        End If
        ItemUOMLookup.Properties.DataSource = ItemUOMDataset.Tables(0)
        ItemUOMLookup.Properties.DisplayMember = XTABLECOL_UOMCODE
        ItemUOMLookup.Properties.ValueMember = XTABLECOL_UOMCODE
        ' Columns are built from the bound table, then SetLookUpProperty clears the text shown for
        ' no selection.
        ItemUOMLookup.Properties.PopulateColumns()
        SetLookUpProperty(ItemUOMLookup)

    End Sub
#End Region

#Region "AssignValueToControls()"

    ''' <summary>
    ''' Copies the caller's values into the controls in this order: the item code, item details into
    ''' matching field rows, the unit list and chosen unit, then the quantity and the two counts.
    ''' </summary>
    Private Sub AssignValueToControls()
        If Not _stritemcode Is Nothing AndAlso _stritemcode.Trim <> String.Empty Then
            ItemLookupEdit.EditValue = _stritemcode
            Dim drNewRow As DataRow
            ' Item details come back as one row; a missing item skips the field copy, but the rest
            ' of the method still runs.
            drNewRow = Common.LookupItem(gbfConn, gintCurrentCompanyID, _stritemcode, True)
            If Not drNewRow Is Nothing Then
                ' Each field row is matched by DtFieldName. A detail value is copied only when it
                ' isn't blank, so an empty detail never clears an existing value.
                For Each rowDetail As DataRow In AdditionalDataset.Tables(0).Rows
                    Dim sColName As String = rowDetail("DtFieldName").ToString
                    If sColName = XTABLECOL_BARCODE Then
                        If Not drNewRow(XTABLECOL_ITEMBARCODE).ToString.Trim = String.Empty Then
                            rowDetail("DtFieldValue") = drNewRow(XTABLECOL_ITEMBARCODE).ToString
                        End If
                    ElseIf sColName = XTABLECOL_ITEM_MANU_CODE Then
                        If Not drNewRow(XTABLECOL_ITEM_MANU_CODE).ToString.Trim = String.Empty Then
                            rowDetail("DtFieldValue") = drNewRow(XTABLECOL_ITEM_MANU_CODE).ToString
                        End If

                    ElseIf sColName = XTABLECOL_ITEM_Float_GL_CODE Then
                        If Not drNewRow(XTABLECOL_ITEM_Float_GL_CODE).ToString.Trim = String.Empty Then
                            rowDetail("DtFieldValue") = drNewRow(XTABLECOL_ITEM_Float_GL_CODE).ToString
                        End If

                    ElseIf sColName = StringTable.GetString(818166) Then
                        If Not drNewRow(StringTable.GetString(818196)).ToString.Trim = String.Empty Then
                            rowDetail(StringTable.GetString(818226)) = drNewRow(StringTable.GetString(818240)).ToString
                        End If

                    End If
                Next

            End If
        End If

        ' Runs after the item is set, so a reload of the unit list uses the chosen item.
        PopulateItemUOMLookup()

        If Not _stritemuom Is Nothing AndAlso Not _stritemuom.Trim = String.Empty Then
            ItemUOMLookup.EditValue = _stritemuom
        End If


        ' A Double or Integer always passes IsNumeric, so all three boxes are written every time,
        ' 0 included.
        If IsNumeric(_dblstoreqty) Then
            txtQty.Text = _dblstoreqty
        End If
        If IsNumeric(_intSerialRequired) Then
            txtSerialRequired.Text = _intSerialRequired
        End If
        If IsNumeric(_intlocationrequired) Then
            txtlocRequired.Text = _intlocationrequired
        End If

    End Sub

#End Region

#Region "GetItemAddInfo()"

    ''' <summary>
    ''' Loads the field rows in serial_item mode. When the first table has more than seven columns,
    ''' it binds the grid to a view of the field table and sets up its columns.
    ''' </summary>
    Private Sub GetItemAddInfo()

        ' In item_packing mode nothing is loaded here, and the rows set by the caller are used.
        If sTableMode = XTABLENAME_ITEM_PACKING Then



        ElseIf sTableMode = XTABLECOL_SERIAL_ITEMCODE Then

            AdditionalDataset = Common.LookupINField(gbfConn.DBConnection, gintCurrentCompanyID, False, False, True)

        End If

        ' A set with no tables leaves the grid unbound; this line also needs AdditionalDataset to
        ' be assigned by this point.
        If Not AdditionalDataset.Tables.Count > 0 Then Exit Sub

        If AdditionalDataset.Tables(0).Columns.Count > 7 Then
            Dim dvmAdditional As DataViewManager = New DataViewManager(AdditionalDataset)
            ' The view is taken from the field table by name, while the column-count check above
            ' looks at the first table.
            Dim view As DataView = dvmAdditional.CreateDataView(AdditionalDataset.Tables(XTABLEADDITIONALCOLUMNFIELDINFO))
            GridCtrlAddInfo.DataSource = view
            ' Rows can't be added through the grid, and only rows whose ParentGroupIndex is under
            ' 1000 are shown.
            view.AllowNew = False
            view.RowFilter = XTABLECOL_PARENTGROUPINDEX + " < 1000"

            ' Hides the group panel and restores the user's saved layout before the fixed settings
            ' below, so those settings override the saved ones.
            SetupGridViewLayout(GridViewAddInfo, XGRIDVIEWADDINFO, glActiveUser.UserID, gintCurrentCompanyID)

            ' Columns are set by position: the first four and the eighth are hidden, the fifth is
            ' read-only, and the hidden eighth still sets the row order.
            GridViewAddInfo.Columns(0).Visible = False
            GridViewAddInfo.Columns(1).Visible = False
            GridViewAddInfo.Columns(2).Visible = False
            GridViewAddInfo.Columns(3).Visible = False

            GridViewAddInfo.Columns(4).Caption = StringTable.GetString(818390)
            GridViewAddInfo.Columns(4).OptionsColumn.AllowEdit = False
            GridViewAddInfo.Columns(5).Caption = StringTable.GetString(818414)
            GridViewAddInfo.Columns(6).Caption = StringTable.GetString(818428)
            GridViewAddInfo.Columns(XTABLECOL_CONDITIONREQUIRED).OptionsColumn.AllowEdit = False
            GridViewAddInfo.Columns(7).Visible = False
            GridViewAddInfo.Columns(7).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            GridViewAddInfo.Columns("DtVisible").Visible = False
            GridViewAddInfo.Columns("DtEditable").Visible = False

        End If
    End Sub
#End Region

#Region "GridViewAddInfo_Event"

    ''' <summary>
    ''' Saves the grid layout per user and company, so RestoreGridViewLayout can bring it back on
    ''' the next load.
    ''' </summary>
    Private Sub XtraFrmItemConsignmentStock_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaveGridViewLayout(GridViewAddInfo, XGRIDVIEWADDINFO, glActiveUser.UserID, gintCurrentCompanyID)
    End Sub
    ''' <summary>
    ''' Asks about unsaved grid edits on any user close, including Close called from the Cancel and
    ''' Accept buttons. After Accept the changes are already accepted, so no prompt appears.
    ''' </summary>
    Private Sub XtraFrmItemConsignmentStock_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            If AdditionalDataset.HasChanges Then
                Dim iResponeSave As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, _
                                                                  My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If iResponeSave = Windows.Forms.DialogResult.Yes Then
                    ' Yes runs the accept path, No rolls the grid edits back, and Cancel keeps the
                    ' form open.
                    cmdAccept_Click(Me, Nothing)

                ElseIf iResponeSave = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True

                ElseIf iResponeSave = Windows.Forms.DialogResult.No Then
                    AdditionalDataset.RejectChanges()

                End If
            End If
        End If
    End Sub

#End Region

#Region "FillSrTxnType()"

    ''' <summary>
    ''' Loads the transaction-task list and drops its Balance column. When nothing comes back, it
    ''' builds an empty table with Code and Description columns instead.
    ''' </summary>
    Private Sub FillSrTxnType()
        cpSrTxnType = Nothing
        cpSrTxnType = Common.LookupSRTxnType(gbfConn, gintCurrentCompanyID, False, "")
        If cpSrTxnType.Tables.Count > 0 AndAlso cpSrTxnType.Tables(0).Rows.Count > 0 Then
            cpSrTxnType.Tables(0).Columns.Remove("Balance")
        Else
            ' When the result had no tables, this new table becomes Tables(0); when the result had
            ' an empty table, that empty table stays first.
            cpSrTxnType.Tables.Add("Specific Table")
            cpSrTxnType.Tables("Specific Table").Columns.Add(TBFLD_SRTXNTYPE_CODE)
            cpSrTxnType.Tables("Specific Table").Columns.Add(TBFLD_SRTXNTYPE_DESC)
        End If
    End Sub

#End Region

#Region "FillSrTxnTypeCode()"

    ''' <summary>
    ''' Refills the task dropdown with every task code, then puts the configured default task's
    ''' description into the first field row whose TxnOpe is blank.
    ''' </summary>
    Private Sub RepositionSrTxnTypeCode()
        RepositoryItemTxnOPE.Items.Clear()

        For Each rowCurrency As DataRow In cpSrTxnType.Tables(0).Rows
            RepositoryItemTxnOPE.Items.Add(rowCurrency(TBFLD_SRTXNTYPE_CODE).ToString)
        Next
        ' An empty default setting leaves the rows as they are.
        If My.Settings.Default_IN_OPE.ToString.Trim <> String.Empty Then
            ' Only the first matching row receives the default, and with no blank TxnOpe row
            ' nothing changes. The field rows must already be loaded, which is why Load calls
            ' GetItemAddInfo first.
            Dim drr() As DataRow = AdditionalDataset.Tables(0).Select(XTABLECOL_TXN_OPE & " = ''")
            If drr.Length > 0 Then
                drr(0)(XTABLECOL_TXN_OPE) = Common.GetTxnTaskDescFromCode(gbfConn, gintCurrentCompanyID, My.Settings.Default_IN_OPE)

            End If

        End If
    End Sub

#End Region

#Region "FillCurrency"

    ''' <summary>
    ''' Loads the currencies, or an empty table with code and description columns, so that
    ''' LoadInRepositoryCombo always finds a first table.
    ''' </summary>
    Private Sub FillCurrency()
        dsCurrency = Common.LookupCurrency(gbfConn)
        If dsCurrency.Tables.Count = 0 Then
            dsCurrency.Tables.Add("Currency")
            dsCurrency.Tables(0).Columns.Add(DBFLD_CURR_CODE)
            dsCurrency.Tables(0).Columns.Add(DBFLD_CURR_DESC)
        End If
    End Sub

#End Region

#Region "CreateNewSrTxnType(strSrTxnTypeCode As String)"

    ''' <summary>
    ''' Saves a new transaction task for the current company whose code and description are both the
    ''' typed text, with status 1. It returns 0 in every case.
    ''' </summary>
    Private Function CreateNewlngSrTxnType(ByVal strSrTxnTypeCode As String) As Integer
        Dim SrTxnTypeTable As clsSrTxnType.SrTxnTypeTable
        Dim objSrTxnType As clsSrTxnType = New clsSrTxnType(gbfConn)

        With SrTxnTypeTable
            .strCode = strSrTxnTypeCode
            .strDesc = strSrTxnTypeCode
            .intCompanyID = gintCurrentCompanyID
            .dtReserveCol11 = String.Empty
            .dtReserveCol12 = String.Empty
            .intStatusID = 1
        End With

        objSrTxnType.AddRow(SrTxnTypeTable)
        objSrTxnType.Save()

        SrTxnTypeTable = Nothing

        objSrTxnType = Nothing
        Return 0
    End Function

#End Region

#Region "CreateRepository Item"

    ''' <summary>
    ''' Refills the currency dropdown with one entry per row of the first currency table, read from
    ''' the column named by the string table.
    ''' </summary>
    Private Sub LoadInRepositoryCombo()
        Dim drCurrency As DataRow
        RepositionCurrency.Items.Clear()
        For Each drCurrency In dsCurrency.Tables(0).Rows
            RepositionCurrency.Items.Add(drCurrency(StringTable.GetString(818824)).ToString)
        Next
    End Sub

#End Region

#Region "TxnOPEEditValueChanged"

    ''' <summary>
    ''' After Yes, appends a task row with the typed text as its description and accepts it, so it
    ''' doesn't count as a pending change. Handled tells the editor the value was taken, No leaves
    ''' Handled False, and blank text does nothing.
    ''' </summary>
    Private Sub TxnOPEEditValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        If e.DisplayValue.ToString <> String.Empty Then
            If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & e.DisplayValue.ToString & My.Resources.Msg_IN_ADD_TO_TXN_TASK_LIST, _
                                    My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim r As DataRow = Nothing
                r = cpSrTxnType.Tables(0).NewRow
                r(TBFLD_SRTXNTYPE_DESC) = e.DisplayValue.ToString
                cpSrTxnType.Tables(0).Rows.Add(r)
                cpSrTxnType.Tables(0).AcceptChanges()
                r = Nothing
                e.Handled = True
            Else
                e.Handled = False
            End If
        End If
    End Sub

#End Region

#Region "FormLoad()"

    ''' <summary>
    ''' Load order matters: the field rows must exist before the task default and the caller's
    ''' values are written into them, and the change flags are cleared last.
    ''' </summary>
    Private Sub XtraFrmStorageAddInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(Me.GridViewAddInfo, Me.GridCtrlAddInfo, False, False)

        ' The layout button's tooltips are set from resources only when the language is not
        ' English.
        If My.Settings.language <> XLANG_ENG() Then
            cmdSetup.ToolTip = My.Resources.String_COM_Customization_Layout_ToolTip
            cmdSetup.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        Dim sfl As New clsChronosLocalization(Me, False)
        sfl.Localize()
        GetItemAddInfo()
        ' Binds the item box to the full item list; PopulateItemLookup isn't called on this path.
        ItemLookupHelper.FillItemLookup(gbfConn, 1, gintCurrentCompanyID, ItemLookupEdit, ItemType.Inventory)

        FillSrTxnType()
        RepositionSrTxnTypeCode()
        FillCurrency()
        LoadInRepositoryCombo()
        AssignValueToControls()
        ' The saved layout is restored again after the caller's values are in, and then the
        ' description column gets its fixed back colour.
        RestoreGridViewLayout(GridViewAddInfo, XGRIDVIEWADDINFO, glActiveUser.UserID, gintCurrentCompanyID)
        GridViewAddInfo.Columns("DTFieldDesc").AppearanceCell.BackColor = Color.LightGoldenrodYellow
        SetupDateEditRepository(RepostryItemDateEdit)

        ' Registering the editors with the grid control lets CustomRowCellEdit assign them to
        ' cells.
        GridCtrlAddInfo.RepositoryItems.Add(RepostryItemDateEdit)
        GridCtrlAddInfo.RepositoryItems.Add(RepositoryItemCheckEdit)
        GridCtrlAddInfo.RepositoryItems.Add(RepositoryItemSpinEdit)
        GridCtrlAddInfo.RepositoryItems.Add(RepositoryItemLookupEdit)
        GridCtrlAddInfo.RepositoryItems.Add(RepositoryItemTxnOPE)
        GridCtrlAddInfo.RepositoryItems.Add(RepositionCurrency)
        GridCtrlAddInfo.RepositoryItems.Add(RepositionSupCode)

        GridCtrlAddInfo.RepositoryItems.Add(RepositionCusCode)
        GridCtrlAddInfo.RepositoryItems.Add(RepositionCusProcode)
        GridCtrlAddInfo.RepositoryItems.Add(RepositionText2)

        OperationCommon.AddCompulsaryConditionsAdjustment(GridViewAddInfo)

        ' Only administrators can open the layout setup screen.
        If gblfRightsCheck(glActiveUser) Then
            cmdSetup.Enabled = True
        Else
            cmdSetup.Enabled = False
        End If

        ' FillLookup fills each of the shared lookup lists at most once.
        FillLookup()
        GridViewAddInfo.OptionsSelection.EnableAppearanceFocusedRow = False
        ItemLookupEdit.Focus()
        ' Clears the change state so that values written during load don't trigger the discard
        ' prompt.
        AdditionalDataset.AcceptChanges()

    End Sub

#End Region

#Region "SetupLayout"

    ''' <summary>
    ''' Opens the setup screen modally on the same field set and change list, then re-sorts the grid
    ''' by a string-table column, since the setup screen works on the same rows.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim _dlgSetupScreen As New XtraFrmStorageAddInfoSetupScreen
        With _dlgSetupScreen
            .TableName = XTABLENAME_ADDITIONAL_INFO
            .dsSelectedField = AdditionalDataset
            .LayoutControlChangesList = wcControlChangesList
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog()
            GridViewAddInfo.Columns(StringTable.GetString(819518)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            .Dispose()
            _dlgSetupScreen = Nothing
        End With
    End Sub

#End Region

#Region "CreateTempLoginLocker()"
    ''' <summary>
    ''' Reads the item's days-without-transaction condition for PSR, then writes due dates into the
    ''' SrItemTxn rows whose TxnOpe is still blank.
    ''' </summary>
    Private Sub CreateTempLoginLocker(ByVal aitemcode As String, ByVal acompanyid As Integer)
        Dim objLoadCondition As SqlClient.SqlCommand = New SqlClient.SqlCommand
        gbfConn.OpenDB()
        objLoadCondition.CommandType = CommandType.Text
        objLoadCondition.Connection = gbfConn.DBConnection
        Dim rsConditionLoad As SqlClient.SqlDataReader
        Dim intDateNotInTxnDays As Integer
        ' The item code is placed into the SQL text in quotes, with its apostrophes doubled by
        ' StrDoubleQuotes.
        objLoadCondition.CommandText = LOAD_ITEM_CONDITION_REQUIRED & _
        "'" & modfunction.StrDoubleQuotes(aitemcode).Trim & "'" & _
        " and " & TBFLD_COMPANY_ID & "=" & acompanyid & _
        " and " & TBFLD_APPLY_TO_TRANSACTION_TYPE & _
        " = '" & DBCONST_TXN_TYPE_PSR & "'"

        rsConditionLoad = objLoadCondition.ExecuteReader
        rsConditionLoad.Read()

        ' A missing row or a null value falls back to 100 days.
        If rsConditionLoad.HasRows AndAlso Not rsConditionLoad.IsDBNull(0) Then
            intDateNotInTxnDays = rsConditionLoad.GetInt32(0)
        Else
            intDateNotInTxnDays = 100
        End If

        rsConditionLoad.Close()
        rsConditionLoad = Nothing
        objLoadCondition.Dispose()
        objLoadCondition = Nothing
        gbfConn.CloseDB()

        ' Without an SrItemTxn table nothing is written. Deleted rows are skipped because their
        ' fields can no longer be read.
        If Not AdditionalDataset Is Nothing AndAlso AdditionalDataset.Tables.Contains(XTABLENAME_SRITEMTXN) Then

            For Each rowDetail As DataRow In AdditionalDataset.Tables(XTABLENAME_SRITEMTXN).Rows
                If rowDetail.RowState = DataRowState.Deleted Then Continue For
                If rowDetail(XTABLECOL_TXN_TYPE).ToString.Trim = DBCONST_TXN_TYPE_PSR AndAlso rowDetail(XTABLECOL_TXN_OPE).ToString.Trim = String.Empty Then
                    ' PSR rows get today plus the day count, so 30 days gives the date 30 days
                    ' ahead, formatted in the session mask. SAM rows get today, and rows that
                    ' already have a task keep their date.
                    rowDetail(XTABLECOL_CONDITIONREQUIRED) = Format(DateAdd(DateInterval.Day, intDateNotInTxnDays, Date.Today), gstrDATE_MASK)
                ElseIf rowDetail(XTABLECOL_TXN_TYPE).ToString.Trim = DBCONST_TXN_TYPE_SAM AndAlso rowDetail(XTABLECOL_TXN_OPE).ToString.Trim = String.Empty Then
                    rowDetail(XTABLECOL_CONDITIONREQUIRED) = Format(Date.Today, gstrDATE_MASK)
                End If
            Next
        End If

    End Sub
#End Region

#Region "Cancel_Click()"
    ''' <summary>
    ''' The flag is set before Close, so the Check methods stay silent while the form closes.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        isCancelButtonClick = True
        Me.Close()
    End Sub
#End Region

#Region "CheckQuantity()"
    ''' <summary>
    ''' Shows an error and puts focus back in the box when the quantity is blank or not numeric. It
    ''' returns nothing, so a caller can't tell whether the check passed.
    ''' </summary>
    Private Sub CheckQuantity()
        If isCancelButtonClick Then Exit Sub
        If txtQty.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_QUANTITY_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtQty.Focus()
        ElseIf Not IsNumeric(txtQty.Text) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtQty.Focus()
        End If

    End Sub
#End Region

#Region "CheckSerialNumber()"
    ''' <summary>
    ''' Checks the serial count the way CheckQuantity checks the quantity, plus one more rule: the
    ''' value must be above zero, so 0 or -2 is rejected.
    ''' </summary>
    Private Sub CheckSerialNumber()
        If isCancelButtonClick Then Exit Sub
        If txtSerialRequired.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NO_OF_SERIAL_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSerialRequired.Focus()
        ElseIf Not IsNumeric(txtSerialRequired.Text) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSerialRequired.Focus()
        ElseIf CInt(txtSerialRequired.Text) <= 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NO_OF_SERIAL_MUST_GREATER_ZERO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSerialRequired.Focus()
        End If
    End Sub
#End Region

#Region "CheckLocationNumber()"
    ''' <summary>
    ''' The location count follows the same rules: not blank, numeric and above zero.
    ''' </summary>
    Private Sub CheckLocationNumber()
        If isCancelButtonClick Then Exit Sub
        If txtlocRequired.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NO_OF_LOCATION_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtlocRequired.Focus()
        ElseIf Not IsNumeric(txtlocRequired.Text) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtlocRequired.Focus()
        ElseIf CInt(txtlocRequired.Text) <= 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NO_OF_LOCATION_MUST_GREATER_ZERO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtlocRequired.Focus()
        End If
    End Sub
#End Region

#Region "CheckExpiryDateAndManufacturingDate"
    ''' <summary>
    ''' Takes the expiry and manufacturing dates from the rows whose Field is expiry_date and
    ''' manu_date, using today for either one that is missing. It fails when expiry comes before
    ''' manufacture or manufacture is after today.
    ''' </summary>
    Private Function CheckExpiryDateAndManufacturingDate() As Boolean
        Dim drExpriy() As DataRow = AdditionalDataset.Tables(0).Select(XTABLECOL_EXPIRY_DATE_FIELD & "='expiry_date'")

        Dim dtmExpiry As DateTime
        If drExpriy.Length > 0 Then
            ' The stored value must convert to a date; a blank or null value makes the conversion
            ' fail.
            dtmExpiry = drExpriy(0)(XTABLECOL_VALUE)
        Else
            dtmExpiry = Today
        End If
        drExpriy = Nothing

        Dim drManu() As DataRow = AdditionalDataset.Tables(0).Select(XTABLECOL_EXPIRY_DATE_FIELD & "='manu_date'")
        Dim dtmManu As DateTime
        If drManu.Length > 0 Then

            dtmManu = drManu(0)(XTABLECOL_VALUE)
        Else
            dtmManu = Today

        End If
        drManu = Nothing

        ' Equal dates pass; a manufacturing date one day after the expiry date shows the error and
        ' returns False.
        If dtmExpiry <> dtmManu AndAlso dtmExpiry < dtmManu Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_EXPIRY_DATE_MUST_GREATER_THAN_MANU_DATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' With no manufacturing row the date is today, so this check passes.
        If dtmManu > Today Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_MANU_DATE_MUST_LESS_TODAY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End If

        Return True
    End Function
#End Region

#Region "Accept_Click()"

    ''' <summary>
    ''' Accepts the grid edits, checks the dates, then writes the quantity and counts to the
    ''' properties and closes the form.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        If AdditionalDataset.HasChanges Then
            ' Changes are accepted before the date check, so even a failed check leaves no pending
            ' changes for the close prompt to ask about.
            AdditionalDataset.AcceptChanges()
        End If

        If Not CheckExpiryDateAndManufacturingDate() Then Exit Sub

        ' The three boxes must hold numbers at this point; blank or non-numeric text makes these
        ' conversions throw.
        _dblstoreqty = CDbl(txtQty.Text)
        _intSerialRequired = CInt(txtSerialRequired.Text)
        _intlocationrequired = CInt(txtlocRequired.Text)
        Me.Close()
    End Sub

#End Region

#Region "GridCtrlAddInfo_ValidatingCells()"

    ''' <summary>
    ''' Checks and normalizes the Value cell after each edit, according to the row's Type and Field.
    ''' </summary>
    Private Sub GridViewAddInfo_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewAddInfo.CellValueChanged
        If e.RowHandle <= (GridViewAddInfo.RowCount() - 1) Then

            Dim strFieldType As String = GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_TYPE).ToString
            ' Date rows store the date as text. Expiry and manufacturing fields use the session
            ' mask, and any other date field uses yyyy-MM-dd.
            If strFieldType = DBCONST_TEXT_DATE Then

                If IsDate(e.Value) Then

                    Dim strDateFormat As String = gstrDATE_MASK

                    Dim strFieldName As String = GridViewAddInfo.GetRowCellValue(e.RowHandle, XTABLECOLUMNNAME_ADDINFO_DBFIELD).ToString
                    If strFieldName = XTABLECOL_EXPIRY_DATE_FIELD OrElse strFieldName = XTABLECOL_MANUFACTURING_DATE_FIELD Then
                        strDateFormat = gstrDATE_MASK
                    Else
                        strDateFormat = gstrDefault_DATE

                    End If

                    GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_VALUE) = Format(CDate(e.Value), strDateFormat)
                    GridViewAddInfo.RefreshRow(e.RowHandle)

                End If
            ElseIf strFieldType = DBCONST_TEXT_DROPDOWNTXNTASK Then
                ' On the TxnOpe row, a task code not in the dropdown is refused for
                ' non-administrators with a column error and a cleared value. Administrators may
                ' add it after confirming, which saves the task and adds it to the list.
                If GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_DBFIELD).ToString = XTABLECOL_TXN_OPE Then
                    If Not RepositoryItemTxnOPE.Items.Contains(e.Value.ToString) Then
                        If gblnAllowAddNewListItem = False Then
                            GridViewAddInfo.SetColumnError(e.Column, StringTable.GetString(819734) _
                                                           , DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                            GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                        Else
                            If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & e.Value.ToString & My.Resources.Msg_IN_ADD_TO_TXN_TASK_LIST, _
                                    My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                                CreateNewlngSrTxnType(e.Value.ToString)
                                RepositoryItemTxnOPE.Items.Add(e.Value)

                            Else
                                GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                            End If
                        End If

                    End If
                ElseIf GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_DBFIELD).ToString.Equals(XTABLECOL_SUPPLIER_CODE) Then
                    If (gblnNew_supcd_mandatory) Then
                        If Not e.Value.ToString.Trim = String.Empty Then
                            If Not IsValidSalesOrderNo(gbfConn, e.Value.ToString.Trim, gintCurrentCompanyID) Then
                                XtraMessageBox.Show(Me, My.Resources.Msg_SO_INVALID_SO_NO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK,
                                                MessageBoxIcon.Error)
                                GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                                Exit Sub

                            End If

                        End If

                    End If

                ElseIf GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_DBFIELD).ToString.Equals(XTABLECOL_REFNO) _
                    Or GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_DBFIELD).ToString.Equals(XTABLECOL_CHECKNO) Then

                    ' A non-blank reference or check number updates the first PCM row in SrItemTxn
                    ' whose string-table field is blank. It sets that row's string-table field, or
                    ' clears its Description, depending on whether a task code exists for a
                    ' string-table description.
                    If (Not e.Value.ToString.Trim = String.Empty) Then
                        If AdditionalDataset.Tables.Contains(XTABLENAME_SRITEMTXN) Then
                            Dim drNewAdditionalField As DataRow
                            For Each drNewAdditionalField In AdditionalDataset.Tables(XTABLENAME_SRITEMTXN).Rows
                                If drNewAdditionalField.RowState = DataRowState.Deleted Then
                                    Continue For
                                End If

                                If drNewAdditionalField(XTABLECOL_TXN_TYPE).ToString.Trim = DBCONST_FIN_SRITEMTXNS_TXN_TYPE_PCM AndAlso drNewAdditionalField(StringTable.GetString(820080)).ToString.Trim = String.Empty Then

                                    If Common.GetTxnTaskCodeFromDesc(gbfConn, gintCurrentCompanyID, StringTable.GetString(820094), True).Trim <> String.Empty Then

                                        drNewAdditionalField(StringTable.GetString(820154)) = StringTable.GetString(820168)
                                    Else
                                        drNewAdditionalField(TBFLD_DESCRIPTION) = String.Empty


                                    End If
                                    Exit For

                                End If
                            Next
                        End If
                    End If


                ElseIf GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820242)).ToString = StringTable.GetString(820266) Or
                     GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820288)).ToString = StringTable.GetString(820312) Or
                     GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820334)).ToString = StringTable.GetString(820358) Or
                     GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820376)).ToString = StringTable.GetString(820400) Or
                     GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820424)).ToString = StringTable.GetString(820448) Or
                     GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820478)).ToString = StringTable.GetString(820502) Then


                    ' Starts as a fresh empty list, so a field name that matches none of the cases
                    ' treats every value as new.
                    Dim dropdownItems As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox

                    Select Case GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820526)).ToString
                        Case StringTable.GetString(820550)
                            dropdownItems = Me.RepositionSupCode
                        Case StringTable.GetString(820572)
                            dropdownItems = Me.RepositionCusCode

                        Case StringTable.GetString(820594)
                            dropdownItems = Me.RepositionProCode

                        Case StringTable.GetString(820612)
                            dropdownItems = Me.RepositionText1

                        Case StringTable.GetString(820636)
                            dropdownItems = Me.RepositionCusProcode
                        Case StringTable.GetString(820666)
                            dropdownItems = Me.RepositionText2

                    End Select


                    ' A value already in the list is kept without further checks.
                    If Not dropdownItems.Items.Contains(e.Value.ToString) Then
                        ' Non-administrators are refused unless the row's value is manual; the
                        ' value is cleared and the handler ends.
                        If Not gblnAllowAddNewListItem AndAlso Not GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_VALUE).ToString.Trim.Equals("manual") Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART1 & vbNewLine & My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                            Exit Sub
                        Else
                            ' Adding to the supplier list also needs the supplier-add privilege.
                            If gblnAllowAddNewListItem AndAlso GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOLUMNNAME_ADDINFO_DBFIELD).ToString = "supcd" Then
                                If Not glActiveUser.IsPrivilegesCodeAllowed(PRIVILEGE_SUPPLIES_ADD) Then
                                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_RETRIEVE_NO_AUTHOR_ACCESS_CONTACT_ADMIN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                                    Exit Sub
                                End If
                            End If
                            If XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & e.Value.ToString &
                                       My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                                ' The row's string-table field decides which list gets the new
                                ' value and which extra checks run.
                                Dim stremp As String = GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(820840)).ToString

                                If stremp = StringTable.GetString(820864) Then
                                    ' When the edition limits suppliers and the limit is reached,
                                    ' a notice is shown and the value is cleared instead of added.
                                    If GRNCheckSuppCreditLimit AndAlso gactSupplier.IsSupplierExceedLimit Then

                                        Dim dlg As New XtraFrmQuestion
                                        dlg.WindowState = FormWindowState.Normal
                                        dlg.StartPosition = FormStartPosition.CenterScreen
                                        dlg.lblRemark.Text = StringTable.GetString(820886) & My.Resources.Msg_COM_EXCEED_LIMIT1 &
                                            XSTRING_SINGLE_LINE_BREAK & My.Resources.Msg_COM_EXCEED_LIMIT2_1 & XSTRING_SINGLE_LINE_BREAK & My.Resources.Msg_COM_EXCEED_LIMIT3
                                        dlg.ShowDialog()
                                        dlg.Dispose()
                                        dlg = Nothing
                                        GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                                    Else
                                        ' A code that already exists as a supplier is refused;
                                        ' otherwise the code is only added to the dropdown, not
                                        ' saved to the database.
                                        If Common.IsSupplierCodeDuplicate(gbfConn, e.Value.ToString, gintCurrentCompanyID) Then
                                            XtraMessageBox.Show("Supplier " & e.Value.ToString & StringTable.GetString(821010) & My.Resources.Msg_SET_SUPPLIER_DUPLICATE_CODE.ToLower,
                                                   My.Resources.Msg_Title_ERR, MessageBoxButtons.OK,
                                                   MessageBoxIcon.Exclamation)
                                            GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                                        Else
                                            RepositionSupCode.Items.Add(e.Value)
                                        End If
                                    End If
                                ElseIf stremp = StringTable.GetString(821032) Then
                                    ' Customers follow the same rule, using the customer limit and
                                    ' the customer duplicate check.
                                    If GRNCheckSuppCreditLimit AndAlso gactSupplier.IsCustomerExceedLimit Then
                                        Dim dlg As New XtraFrmQuestion
                                        dlg.WindowState = FormWindowState.Normal
                                        dlg.StartPosition = FormStartPosition.CenterScreen
                                        dlg.lblRemark.Text = StringTable.GetString(821054) & My.Resources.Msg_COM_EXCEED_LIMIT1 &
                                            XSTRING_SINGLE_LINE_BREAK & My.Resources.Msg_COM_EXCEED_LIMIT2_1 & XSTRING_SINGLE_LINE_BREAK & My.Resources.Msg_COM_EXCEED_LIMIT3
                                        dlg.ShowDialog()
                                        dlg.Dispose()
                                        dlg = Nothing
                                        GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                                    Else
                                        If Common.IsCustomerCodeDuplicate(gbfConn, e.Value.ToString.Trim, gintCurrentCompanyID) Then
                                            XtraMessageBox.Show("Customer " & e.Value.ToString & StringTable.GetString(821178) & My.Resources.Msg_CUSTOMER_DUPLICATE_CODE.ToLower, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK,
                                                            MessageBoxIcon.Exclamation)
                                            GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty
                                        Else
                                            RepositionCusCode.Items.Add(e.Value)
                                        End If

                                    End If

                                ElseIf stremp = StringTable.GetString(821200) Then
                                    ' The remaining four lists take the new value without any
                                    ' checks.
                                    RepositionProCode.Items.Add(e.Value)
                                ElseIf stremp = StringTable.GetString(821218) Then
                                    RepositionText1.Items.Add(e.Value)
                                ElseIf stremp = StringTable.GetString(821242) Then

                                    RepositionCusProcode.Items.Add(e.Value)
                                ElseIf stremp = StringTable.GetString(821272) Then
                                    RepositionText2.Items.Add(e.Value)
                                End If


                            Else

                                ' Declining the prompt clears the value.
                                GridViewAddInfo.GetDataRow(e.RowHandle)(XTABLECOL_VALUE) = String.Empty

                            End If
                        End If


                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills each of the six shared dropdowns from its table when the dropdown is empty and not yet
    ''' filled; the flag prevents a second query even when the first returned no items.
    ''' </summary>
    Protected Sub FillLookup()
        If Me.RepositionSupCode.Items.Count = 0 AndAlso Not bSupCodeFilled Then
            LookupListFiller().GetDataForLookup(DBCONST_LOAD_SUPPLIERS, RepositionSupCode)
            bSupCodeFilled = True
        End If

        If Me.RepositionCusCode.Items.Count = 0 AndAlso Not bCusCodeFilled Then
            LookupListFiller().GetDataForLookup(DBCONST_LOAD_CUSTOMERS, RepositionCusCode)
            bCusCodeFilled = True
        End If

        If Me.RepositionProCode.Items.Count = 0 AndAlso Not bProCodeFilled Then
            LookupListFiller().GetDataForLookup(DBCONST_LOAD_PRODUCT, RepositionProCode)
            bProCodeFilled = True
        End If

        ' The RepositionText1 list is tracked by bTxnOPEFilled and RepositionText2 by
        ' bACtionCodeFilled.
        If Me.RepositionText1.Items.Count = 0 AndAlso Not bTxnOPEFilled Then
            LookupListFiller().GetDataForLookup(DBCONST_LOAD_REGION, RepositionText1)
            bTxnOPEFilled = True
        End If

        If Me.RepositionCusProcode.Items.Count = 0 AndAlso Not bCustomProCodeFilled Then
            LookupListFiller().GetDataForLookup(DBCONST_LOAD_EMPLOYEE, RepositionCusProcode)
            bCustomProCodeFilled = True
        End If

        If Me.RepositionText2.Items.Count = 0 AndAlso Not bACtionCodeFilled Then
            LookupListFiller().GetDataForLookup(DBCONST_LOAD_ZONE, RepositionText2)
            bACtionCodeFilled = True
        End If
    End Sub

    ''' <summary>
    ''' While typing in the row whose string-table field matches, warns when the value isn't numeric
    ''' or rounds below zero; the text is kept either way.
    ''' </summary>
    Private Sub GridViewAddInfo_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewAddInfo.CellValueChanging
        If e.Column IsNot Nothing AndAlso e.Value IsNot Nothing AndAlso e.Value.ToString.Trim <> String.Empty Then
            Dim dblQty As Double
            Dim strFieldName As String = GridViewAddInfo.GetFocusedRowCellValue(StringTable.GetString(821452)).ToString
            If strFieldName = StringTable.GetString(821476) Then
                If IsNumeric(e.Value) Then
                    ' The value is rounded to the session's decimal places first, so with two
                    ' places -0.004 becomes 0 and passes.
                    dblQty = Math.Round(CDbl(e.Value), gintDecimalPlaces)
                    If dblQty < 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            ' Keeps the editor open after every non-blank change.
            GridViewAddInfo.ShowEditor()
        End If
    End Sub

    ''' <summary>
    ''' Chooses the editor for each Value cell from the row's Type and Field. List rows get a shared
    ''' dropdown, other text rows a text box sized to the database column, and other types a date or
    ''' check editor; any error is shown in a message box and the default editor stays.
    ''' </summary>
    Private Sub GridViewAddInfo_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewAddInfo.CustomRowCellEdit
        Try
            If e.Column IsNot Nothing AndAlso e.Column.GetCaption = StringTable.GetString(821500) AndAlso GridViewAddInfo.IsValidRowHandle(e.RowHandle) Then

                Dim eU As String = GridViewAddInfo.GetRowCellValue(e.RowHandle, XGRIDCOLUMN_ADDINFO_TYPE).ToString
                If eU = StringTable.GetString(821548) OrElse eU = StringTable.GetString(821564) Then

                    If GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(821580)).ToString = StringTable.GetString(821604) Then
                        e.RepositoryItem = RepositoryItemTxnOPE

                    ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(821624)).ToString = StringTable.GetString(821648) Then
                        e.RepositoryItem = RepositionCurrency

                    ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(821678)).ToString = StringTable.GetString(821702) Then
                        ' The maximum length of the supplier and customer lists comes from the
                        ' database column named by the row.
                        e.RepositoryItem.Tag = StringTable.GetString(821724)
                        RepositionSupCode.MaxLength = GetColumnMaxLength(GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(821746)).ToString, StringTable.GetString(821770))
                        e.RepositoryItem = RepositionSupCode

                    ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(821790)).ToString = StringTable.GetString(821814) Then
                        RepositionCusCode.MaxLength = GetColumnMaxLength(GridViewAddInfo.GetDataRow(e.RowHandle)(StringTable.GetString(821836)).ToString, StringTable.GetString(821860))
                        e.RepositoryItem.Tag = StringTable.GetString(821880)
                        e.RepositoryItem = RepositionCusCode

                    ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(821902)).ToString = StringTable.GetString(821926) Then
                        ' The product list is filled from the packing rows once, when those rows
                        ' exist and the list isn't already filled; otherwise the list from
                        ' FillLookup stays.
                        If Not apItemPacking Is Nothing AndAlso apItemPacking.Tables.Count > 0 AndAlso apItemPacking.Tables(0).Rows.Count > 0 AndAlso Not bProCodeFilled Then

                            Me.RepositionProCode.Items.Clear()
                            Dim drProCode As DataRow
                            For Each drProCode In apItemPacking.Tables(0).Rows
                                Me.RepositionProCode.Items.Add(drProCode(StringTable.GetString(821944)).ToString)
                            Next

                            e.RepositoryItem = RepositionProCode
                            bProCodeFilled = True

                        End If

                        ' The product dropdown is used whether or not it was just refilled.
                        e.RepositoryItem = RepositionProCode

                    ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(821956)).ToString = StringTable.GetString(821980) Then
                        RepositionText1.MaxLength = GetColumnMaxLength(StringTable.GetString(822004), StringTable.GetString(822028))
                        e.RepositoryItem = RepositionText1

                    ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(822054)).ToString = StringTable.GetString(822078) Then
                        RepositionCusProcode.MaxLength = GetColumnMaxLength(StringTable.GetString(822108), StringTable.GetString(822132))
                        e.RepositoryItem = RepositionCusProcode

                    ElseIf GridViewAddInfo.GetRowCellValue(e.RowHandle, StringTable.GetString(822158)).ToString = StringTable.GetString(822182) Then
                        e.RepositoryItem = RepositionText2

                    Else
                        Dim strText As String = ""
                        Dim strValue As String = ""
                        ' Text rows start at 4000 characters and are narrowed to the column size
                        ' when both the description and the value are non-blank and the size is
                        ' known.
                        RepositoryText.MaxLength = 4000
                        strText = GridViewAddInfo.GetRowCellValue(e.RowHandle, XGRIDCOLUMN_ADDINFO_DESCRIPTION).ToString
                        strValue = GridViewAddInfo.GetRowCellValue(e.RowHandle, XGRIDCOLUMN_ADDINFO_VALUE).ToString
                        ' A description of ExpiryDate is looked up as expiry_date.
                        If strText = "ExpiryDate" Then
                            strText = "expiry_date"
                        End If

                        If Not (strText.Trim = String.Empty Or strValue.Trim = String.Empty) Then


                            Dim iColumnWidth As Integer = 0

                            iColumnWidth = GetColumnMaxLength(strValue, strText)
                            ' A result of 0 (unknown) or -1 (a max-length type in the catalog)
                            ' keeps the 4000 limit.
                            If iColumnWidth > 0 And iColumnWidth <> -1 Then
                                RepositoryText.MaxLength = 0
                                RepositoryText.MaxLength = iColumnWidth
                            End If
                        End If
                        e.RepositoryItem = RepositoryText

                    End If

                ElseIf eU = StringTable.GetString(822290) Then
                    e.RepositoryItem = RepostryItemDateEdit

                ElseIf eU = StringTable.GetString(822310) Then
                    e.RepositoryItem = RepositoryItemCheckEdit

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' On leaving the location box, requires a positive integer, then checks capacity using
    ''' locations times serials.
    ''' </summary>
    Private Sub txtlocRequired_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlocRequired.Validated
        If txtlocRequired.Text.Trim <> String.Empty Then
            If Not Common.IsInteger(txtlocRequired.Text) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtlocRequired.Focus()
            ElseIf CInt(txtlocRequired.Text) <= 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtlocRequired.Focus()
            ElseIf Common.IsInteger(txtlocRequired.Text) AndAlso Common.IsInteger(txtSerialRequired.Text) Then
                ' Example: 3 locations and 4 serials pass 12; a negative result shows the overflow
                ' hint beside the location box.
                If NoDuplicateSerialNumberExist(CInt(txtlocRequired.Text) * CInt(txtSerialRequired.Text)) < 0 Then
                    Me.AddInfoToolTips.ShowHint(My.Resources.Msg_IN_LOCATION_NOT_ENOUGH_STORE_OVERFLOW, My.Resources.Msg_Title_WAR, Me.txtlocRequired, ToolTipLocation.RightBottom)

                End If
            End If
        Else
            ' A blank box shows a warning and takes the focus back.
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NO_OF_LOCATION_CANNOT_EMPTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtlocRequired.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same checks as the location box, triggered from the serial box; the hint still
    ''' points at the location box.
    ''' </summary>
    Private Sub txtSerialRequired_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialRequired.Validated
        If txtSerialRequired.Text.Trim <> String.Empty Then
            If Not Common.IsInteger(txtSerialRequired.Text) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtSerialRequired.Focus()
            ElseIf CInt(txtSerialRequired.Text) <= 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtSerialRequired.Focus()
            ElseIf Common.IsInteger(txtSerialRequired.Text) AndAlso Common.IsInteger(txtlocRequired.Text) Then
                If NoDuplicateSerialNumberExist(CInt(txtlocRequired.Text) * CInt(txtSerialRequired.Text)) < 0 Then
                    Me.AddInfoToolTips.ShowHint(My.Resources.Msg_IN_LOCATION_NOT_ENOUGH_STORE_OVERFLOW, My.Resources.Msg_Title_WAR, Me.txtlocRequired, ToolTipLocation.RightBottom)
                End If
            End If
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NO_OF_PACK_LOCATION_CANNOT_EMPTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtSerialRequired.Focus()
        End If
    End Sub



    ''' <summary>
    ''' When the grid gets focus, moves to the Value column and sends Enter to open its editor.
    ''' </summary>
    Private Sub GridViewAddInfo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewAddInfo.GotFocus
        If GridViewAddInfo.RowCount > 0 Then
            GridViewAddInfo.FocusedColumn = GridViewAddInfo.Columns(XTABLECOL_VALUE)
            ' SendKeys goes to whichever control has focus, so this relies on the grid still
            ' holding it.
            SendKeys.Send("{Enter}")
        End If
    End Sub

    ''' <summary>
    ''' From the last row these keys move focus on to Accept; on any other row, Enter steps one row
    ''' down.
    ''' </summary>
    Private Sub GridViewAddInfo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewAddInfo.KeyUp
        'Check the last row of GV
        If e.KeyCode = Keys.Tab Or
           e.KeyCode = Keys.Down Or
            e.KeyCode = Keys.Escape Then
            If GridViewAddInfo.FocusedRowHandle = GridViewAddInfo.RowCount - 1 Then
                cmdAccept.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then

            If GridViewAddInfo.FocusedRowHandle = GridViewAddInfo.RowCount - 1 Then
                cmdAccept.Focus()
            Else
                Try
                    ' An IndexOutOfRangeException here is swallowed, leaving the focused row where
                    ' it was.
                    GridViewAddInfo.FocusedRowHandle = GridViewAddInfo.FocusedRowHandle + 1
                Catch ex As IndexOutOfRangeException

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Once the form is visible, copies the caller's item details into the TEXT rows, since
    ''' AssignValueToControls set the item during Load.
    ''' </summary>
    Private Sub XtraFrmStorageAddInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Not ItemLookupEdit.EditValue Is Nothing AndAlso Not ItemLookupEdit.EditValue.ToString = String.Empty Then
            FillAdditionalColumnByItemLookup()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a new item refreshes both the TEXT rows and the condition dates; clearing the item
    ''' changes nothing.
    ''' </summary>
    Private Sub ItemLookupEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemLookupEdit.EditValueChanged
        If Not ItemLookupEdit.EditValue Is Nothing AndAlso Not ItemLookupEdit.EditValue.ToString = String.Empty Then
            FillAdditionalColumnByItemLookup()
            CreateTempLoginLocker(ItemLookupEdit.EditValue.ToString.Trim, gintCurrentCompanyID)
        End If
    End Sub

    ''' <summary>
    ''' Only non-numeric text is rejected here; a blank quantity is let through until Accept
    ''' converts it.
    ''' </summary>
    Private Sub txtQty_Validated(sender As Object, e As System.EventArgs) Handles txtQty.Validated
        If txtQty.Text.Trim <> String.Empty Then
            If Not IsNumeric(txtQty.Text.Trim) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtQty.Focus()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
#End Region

#Region "Members the additional-information screen uses"
    ''' <summary>Fills a lookup list from its table at once (ClsShowProgress.GetDataForLookup, without the splash).</summary>
    Private Shared Function LookupListFiller() As ClsShowProgress
        ' Returns a new filler on each call; it loads a list straight into a combo box.
        Return New ClsShowProgress
    End Function

    ''' <summary>The session under the names the screen uses.</summary>
    Private ReadOnly Property gbfConn As DBsetting
        Get
            ' These properties expose the shared session objects under the names the screen uses.
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property glActiveUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gactSupplier As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property
    ''' <summary>Supplier limits of the edition are checked when a supplier is added here.</summary>
    Private ReadOnly Property GRNCheckSuppCreditLimit As Boolean
        Get
            ' True only when an edition-limit object exists and it limits suppliers.
            Return g_ProductArray IsNot Nothing AndAlso g_ProductArray.IsSupplierLimit
        End Get
    End Property
    ''' <summary>An administrator may add values to the lookup lists.</summary>
    Private ReadOnly Property gblnAllowAddNewListItem As Boolean
        Get
            ' Members of the administrator group may add values to the lookup lists.
            Return g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsAdministratorGroup(g_CurrentUser.UserID)
        End Get
    End Property
    Private Const gblnNew_supcd_mandatory As Boolean = False
    Private ReadOnly Property gstrDATE_MASK As String
        Get
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>
    ''' Format used for dates other than expiry and manufacturing.
    ''' </summary>
    Private Const gstrDefault_DATE As String = "yyyy-MM-dd"
    Private Const XSTRING_SINGLE_LINE_BREAK As String = vbCrLf
    Private Const PRIVILEGE_SUPPLIES_ADD As String = "SUPPLIER_ADD"
    Private Shared Function XLANG_ENG() As String
        Return "en"
    End Function
    ''' <summary>
    ''' Same rule as gblnAllowAddNewListItem, applied to the given user.
    ''' </summary>
    Private Shared Function gblfRightsCheck(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    ''' <summary>Tables and columns of the additional information (the IN field rows: Field, Type, Mandatory, Value).</summary>
    Private Const XTABLENAME_ADDITIONAL_INFO As String = "CustomizeInTable"
    ''' <summary>
    ''' The setup screen's table name and the field table name are both CustomizeInTable.
    ''' </summary>
    Private Const XTABLEADDITIONALCOLUMNFIELDINFO As String = "CustomizeInTable"
    Private Const XTABLENAME_SRITEMTXN As String = "SrItemTxn"
    Private Const XTABLENAME_ITEM_PACKING As String = "item_packing"
    Private Const XTABLECOL_SERIAL_ITEMCODE As String = "serial_item"
    Private Const XTABLECOLUMNNAME_ADDINFO_DBFIELD As String = "Field"
    Private Const XTABLECOLUMNNAME_ADDINFO_TYPE As String = "Type"
    Private Const XTABLECOLUMNNAME_ADDINFO_VALUE As String = "Value"
    Private Const XGRIDCOLUMN_ADDINFO_DESCRIPTION As String = "Description"
    Private Const XGRIDCOLUMN_ADDINFO_TYPE As String = "Type"
    Private Const XGRIDCOLUMN_ADDINFO_VALUE As String = "Value"
    Private Const XGRIDVIEWADDINFO As String = "XtraFrmStorageAddInfo_GridViewAddInfo"
    Private Const XTABLECOL_VALUE As String = "Value"
    ''' <summary>
    ''' The expiry-date constant is the name of the Field column, so
    ''' CheckExpiryDateAndManufacturingDate filters on Field='expiry_date' and Field='manu_date'.
    ''' </summary>
    Private Const XTABLECOL_EXPIRY_DATE_FIELD As String = "Field"
    Private Const XTABLECOL_MANUFACTURING_DATE_FIELD As String = "manufacturing_date"
    Private Const XTABLECOL_CONDITIONREQUIRED As String = "ConditionRequired"
    Private Const XTABLECOL_PARENTGROUPINDEX As String = "ParentGroupIndex"
    Private Const XTABLECOL_TXN_TYPE As String = "TxnType"
    Private Const XTABLECOL_TXN_OPE As String = "TxnOpe"
    Private Const XTABLECOL_REFNO As String = "psRefno"
    Private Const XTABLECOL_CHECKNO As String = "psCheckno"
    Private Const XTABLECOL_SUPPLIER_CODE As String = "supplier_code"
    Private Const XTABLECOL_BARCODE As String = "barcode"
    Private Const XTABLECOL_ITEM_MANU_CODE As String = "manu_code"
    Private Const XTABLECOL_ITEM_Float_GL_CODE As String = "gl_code"
    ''' <summary>Item lookup columns: as the item query names them (TBFLD) and as the screen shows them (XTABLECOL).</summary>
    Private Const TBFLD_ITEM_CODE As String = "item_c"
    Private Const TBFLD_ITEM_BARCODE As String = "barcode"
    Private Const TBFLD_ITEM_DESCRIPTION As String = "item_name"
    Private Const TBFLD_ITEM_PRO_CODE As String = "pro_code"
    Private Const TBFLD_ITEM_DEFAULT_UOM As String = "stock_unit"
    Private Const TBFLD_FLAG_BATCH_CONTROL As String = "batch_control"
    Private Const TBFLD_STATUS_ID As String = "status_id"
    Private Const TBFLD_REPLENISHMENT_LEVEL As String = "replenishment_level"
    Private Const TBFLD_ITEM_UOM_CODE As String = "uom"
    Private Const TBFLD_CONVERSION_RATE_TO_BASE As String = "rate"
    Private Const TBFLD_DESCRIPTION As String = "Description"
    Private Const TBFLD_SRTXNTYPE_CODE As String = "Code"
    Private Const TBFLD_SRTXNTYPE_DESC As String = "Description"
    Private Const TBFLD_COMPANY_ID As String = "CompanyID"
    Private Const TBFLD_APPLY_TO_TRANSACTION_TYPE As String = "TxnType"
    Private Const XTABLECOL_ITEMCODE As String = "ItemCode"
    Private Const XTABLECOL_ITEMBARCODE As String = "Barcode"
    Private Const XTABLECOL_ITEMDESC_EDITTEXT As String = "Description"
    Private Const XTABLECOL_ITEM_PRO_CODE As String = "ProCode"
    Private Const XTABLECOL_ITEM_DEFAULT_UOM As String = "DefaultUOM"
    Private Const XTABLECOL_FLAG_BATCH_CONTROL As String = "BatchControl"
    Private Const XTABLECOL_STATUSID As String = "StatusID"
    Private Const XTABLECOL_UOMCODE As String = "UOM"
    Private Const DBFLD_CURR_CODE As String = "Code"
    Private Const DBFLD_CURR_DESC As String = "DESC_1"
    ''' <summary>Kinds of field and of transaction.</summary>
    Private Const DBCONST_TEXT_DATE As String = "date"
    Private Const DBCONST_TEXT_DROPDOWNTXNTASK As String = "dropdowntxntask"
    Private Const DBCONST_TXN_TYPE_PSR As String = "PSR"
    Private Const DBCONST_TXN_TYPE_SAM As String = "SAM"
    Private Const DBCONST_FIN_SRITEMTXNS_TXN_TYPE_PCM As String = "PCM"
    ''' <summary>Lists the lookups are filled from (ClsShowProgress's table names).</summary>
    Private Const DBCONST_LOAD_SUPPLIERS As String = "Supplier"
    Private Const DBCONST_LOAD_CUSTOMERS As String = "Customer"
    Private Const DBCONST_LOAD_PRODUCT As String = "ItemGroup"
    Private Const DBCONST_LOAD_REGION As String = "ItemCategory"
    Private Const DBCONST_LOAD_EMPLOYEE As String = "Packing"
    Private Const DBCONST_LOAD_ZONE As String = "ProdStageHistory"
    ''' <summary>Queries: the days an item may stay without a transaction (its condition), and the largest count of serials at one location.</summary>
    Private Const LOAD_ITEM_CONDITION_REQUIRED As String = "SELECT DateNotInTxnDays FROM ItemCondition WHERE ItemCode = "
    ''' <summary>
    ''' Counts status-0 stock rows per serial number and takes the largest count; ISNULL gives 0
    ''' when there are no rows.
    ''' </summary>
    Private Const SQL_FETCH_SERIAL_CARD_MASTER_PACK_LOC_QTY As String = "SELECT ISNULL(MAX(cnt), 0) FROM (SELECT COUNT(*) AS cnt FROM StockTable WHERE Status = 0 GROUP BY SerialNo) t"

    Private NotInheritable Class modfunction
        ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
        Public Shared Function StrDoubleQuotes(ByVal value As String) As String
            ' FixQuote does the doubling.
            Return FixQuote(value)
        End Function
    End Class
    Private NotInheritable Class ItemLookupHelper
        ''' <summary>Fills an item box with the company's items.</summary>
        Public Shared Sub FillItemLookup(ByVal db As DBsetting, ByVal intMode As Integer, ByVal intCompanyID As Integer, ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
            ' Loads the same item list that PopulateItemLookup uses and binds it by ITEMCODE; a
            ' result with no tables leaves the box unbound.
            Dim ds As DataSet = Common.LookupItem(db, intCompanyID, False, -1)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
            cbo.Properties.DataSource = ds.Tables(0)
            cbo.Properties.DisplayMember = "ITEMCODE"
            cbo.Properties.ValueMember = "ITEMCODE"
        End Sub
    End Class

    ''' <summary>Largest length of a table column (from the database's catalog); 0 when unknown.</summary>
    Private Function GetColumnMaxLength(ByVal strTable As String, ByVal strColumn As String) As Integer
        ' Reads the declared length from INFORMATION_SCHEMA using parameters. SQL Server reports
        ' -1 for max-length types, and that value is returned as is.
        Dim cmd As New SqlClient.SqlCommand("SELECT CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @t AND COLUMN_NAME = @c", g_DbConnection.DBConnection)
        cmd.Parameters.AddWithValue("@t", strTable)
        cmd.Parameters.AddWithValue("@c", strColumn)
        g_DbConnection.OpenDB()
        Dim o As Object = cmd.ExecuteScalar()
        g_DbConnection.CloseDB()
        ' No matching column, or a column without a character length, gives 0.
        If o Is Nothing OrElse Convert.IsDBNull(o) Then Return 0
        Return CInt(o)
    End Function
    Private Sub SetLookUpProperty(ByVal lookup As DevExpress.XtraEditors.LookUpEditBase)
        lookup.Properties.NullText = String.Empty
    End Sub
    Private Sub SetupDateEditRepository(ByVal rep As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit)
        rep.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        ' Dates are both shown and edited in the session date format.
        rep.DisplayFormat.FormatString = g_DateFormat
        rep.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        rep.EditFormat.FormatString = g_DateFormat
    End Sub
    Private Sub SaveGridViewLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        UserLayoutFile.Save(view, strName, strUserID, intCompanyID)
    End Sub
    Private Sub RestoreGridViewLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        UserLayoutFile.Restore(view, strName, strUserID, intCompanyID)
    End Sub
    Private Sub SetupGridViewLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        ' The group panel is hidden before the saved layout loads, so a saved layout can show it
        ' again.
        view.OptionsView.ShowGroupPanel = False
        Call RestoreGridViewLayout(view, strName, strUserID, intCompanyID)
    End Sub
#End Region

End Class
