' Lets a user move stock between locations: search the stock, tick rows, give each a quantity and
' a new location, then save the transfer through ClsStockTransfer and later confirm or void it.
' cmdFind fills dtStock from SearchStock and adds the tick, quantity and new-location columns.
' LoadTxn rebuilds the same grid shape from a saved transfer, so validation and saving work the
' same on searched and loaded rows. cmdSave checks the ticked rows, then builds one master and a
' before/after detail pair per ticked row before calling Save. mstrTxnNo carries the current
' number between save, load, confirm and void. objTransfer is created only in InitStartScreen, so
' that must run before any button is used.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Stock transfer screen: search the stock to move (dock panel), tick rows, give the new location
''' and quantity, then Save (draft, status OPEN), Confirm (OUT from the old location, IN at the new
''' one) or Void. The work is done by ClsStockTransfer.
''' </summary>
Partial Public Class XtraFrmStockTransfer
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Created once in InitStartScreen and reused by every button; cmdSave refills its master and
    ''' detail rows before each Save.
    ''' </summary>
    Private objTransfer As ClsStockTransfer
    ''' <summary>
    ''' The table bound to the grid, from a search or a loaded transfer; ClearScreen sets it to
    ''' Nothing, which IsValidTransfer treats as nothing to save.
    ''' </summary>
    Private dtStock As DataTable
    ''' <summary>The transfer on screen; "AUTONUMBER" until the first save gives it a number.</summary>
    Private mstrTxnNo As String = "AUTONUMBER"
    Private mstrSQLFilter As String

    ''' <summary>
    ''' Query for the transfers to open (from the operation menu). When set, InitStartScreen opens
    ''' the first transfer it returns; it is used once.
    ''' </summary>
    Public Property SQLFilter() As String
        Get
            Return mstrSQLFilter
        End Get
        Set(ByVal value As String)
            mstrSQLFilter = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub InitStartScreen()
        objTransfer = New ClsStockTransfer(g_DbConnection)
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(gv, gc)
        ' Clearing first resets mstrTxnNo and the buttons, so a filter that finds nothing leaves a
        ' blank new transfer.
        Call ClearScreen()

        If mstrSQLFilter IsNot Nothing AndAlso mstrSQLFilter.Trim <> String.Empty Then
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(mstrSQLFilter, g_DbConnection.DBConnection)
            g_DbConnection.OpenDB()
            da.Fill(ds)
            g_DbConnection.CloseDB()
            ' Only the first column of the first row is used; for example, a query returning two
            ' transfer numbers opens only the first.
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                txtTxnNo.Text = ds.Tables(0).Rows(0)(0).ToString
                Call LoadTxn(txtTxnNo.Text.Trim)
            End If
        End If
        ' Emptying the filter after one use stops a later InitStartScreen call from reopening the
        ' same transfer.
        mstrSQLFilter = String.Empty
    End Sub

    Private Sub ClearScreen()
        ' Back to AUTONUMBER so the next save creates a new transfer, and Confirm and Void return
        ' at once.
        mstrTxnNo = "AUTONUMBER"
        txtTxnNo.Text = ""
        lblStatus.Text = ""
        txtNewLocation.Text = ""
        txtOperationTask.Text = ""
        memRemark.Text = ""
        chkAll.Checked = False
        dtStock = Nothing
        gc.DataSource = Nothing
        ' Lines can be edited again, but Confirm and Void stay off until a save or the load of an
        ' OPEN transfer turns them on.
        Call SetEditable(True)
        cmdConfirm.Enabled = False
        cmdVoid.Enabled = False
    End Sub

    ''' <summary>
    ''' Covers the inputs that change lines: search panel, Save, tick-all and grid editing. Callers
    ''' set Confirm and Void themselves.
    ''' </summary>
    Private Sub SetEditable(ByVal bEdit As Boolean)
        dpnlTransfer.Enabled = bEdit
        cmdSave.Enabled = bEdit
        chkAll.Enabled = bEdit
        gv.OptionsBehavior.Editable = bEdit
    End Sub

    ''' <summary>Adds the columns the user fills to a stock table: tick, quantity and new location.</summary>
    Private Sub AddTransferColumns(ByVal dt As DataTable)
        ' The Contains checks let this run on a table that already has some of these columns
        ' without adding them twice.
        If Not dt.Columns.Contains("Chk") Then dt.Columns.Add("Chk", GetType(Boolean)).DefaultValue = False
        If Not dt.Columns.Contains("TransferQty") Then dt.Columns.Add("TransferQty", GetType(Double))
        If Not dt.Columns.Contains("NewLocation") Then dt.Columns.Add("NewLocation", GetType(String))
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim crit As New ClsStockTransfer.SearchStockCriteria
        crit.Location = txtLocation.Text.Trim
        crit.Item = txtItemCode.Text.Trim
        crit.SerialNo = txtSerialNo.Text.Trim
        crit.CompanyID = g_CompanyID

        ' Unbinding first leaves the grid empty when nothing is found, while dtStock keeps the
        ' earlier table.
        gc.DataSource = Nothing
        Dim res As SearchOUTResult = objTransfer.SearchStock(crit)
        If res Is Nothing OrElse res.m_ReturnDataSet Is Nothing OrElse res.m_ReturnDataSet.Tables.Count = 0 OrElse res.m_ReturnDataSet.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        dtStock = res.m_ReturnDataSet.Tables(0)
        Call AddTransferColumns(dtStock)
        For Each dr As DataRow In dtStock.Rows
            dr("Chk") = False
            ' Each row starts with its whole balance as the quantity and the new location typed at
            ' search time; a balance of 12 proposes moving all 12. Editing txtNewLocation later
            ' does not change rows already found.
            dr("TransferQty") = dr("ItemBalQty")
            dr("NewLocation") = txtNewLocation.Text.Trim
        Next
        gc.DataSource = dtStock
        gv.Focus()
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        ' With no rows the box is forced back off, so a later search never starts with a stale
        ' tick-all.
        If gv.RowCount = 0 Then
            chkAll.Checked = False
        Else
            For intRow As Integer = 0 To gv.RowCount - 1
                gv.SetRowCellValue(intRow, "Chk", chkAll.Checked)
            Next
        End If
    End Sub

    Private Sub Repcheck_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Repcheck.EditValueChanged
        ' Posting on every change commits the tick to the row at once, so tick-all and Save read
        ' the current value.
        gv.PostEditor()
    End Sub

    ''' <summary>
    ''' Every ticked row needs a quantity above zero, no more than its balance and free to move
    ''' (IsSerialAvailableToTransfer), and a new location other than its own. Stops at the first
    ''' bad row with its message; False also when nothing is ticked.
    ''' </summary>
    Private Function IsValidTransfer() As Boolean
        ' After an empty search dtStock may still hold an older table while the grid is unbound,
        ' so the grid row count is checked as well.
        If dtStock Is Nothing OrElse gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Dim bChecked As Boolean = False
        For i As Integer = 0 To gv.RowCount - 1
            ' Rows from both a search and a load have Chk set explicitly, so CBool sees a Boolean
            ' here.
            If Not CBool(gv.GetRowCellValue(i, "Chk")) Then Continue For
            bChecked = True
            Dim dblQty As Double = Common.GetDouble(gv.GetRowCellValue(i, "TransferQty"))
            Dim strNewLoc As String = gv.GetRowCellValue(i, "NewLocation").ToString.Trim
            Dim strMsg As String = String.Empty
            ' Checks run in this order and the first failure wins. A quantity of 5 on a balance of
            ' 3 gives msg_0010 even with a blank location. The database check runs only for rows
            ' that pass the local ones.
            If dblQty <= 0 Then
                strMsg = My.Resources.msg_0011
            ElseIf dblQty > Common.GetDouble(gv.GetRowCellValue(i, "ItemBalQty")) Then
                strMsg = My.Resources.msg_0010
            ElseIf strNewLoc = String.Empty OrElse strNewLoc = gv.GetRowCellValue(i, "LocationCode").ToString.Trim Then
                strMsg = My.Resources.Msg_ENTER_LOCATION
            ElseIf Not ClsStockTransfer.IsSerialAvailableToTransfer(gv.GetRowCellValue(i, "SerialNo").ToString, dblQty, g_DbConnection) Then
                strMsg = My.Resources.msg_0010
            End If
            If strMsg <> String.Empty Then
                XtraMessageBox.Show(LookAndFeel, strMsg, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Focus moves to the failing row so the user sees which line to fix.
                gv.FocusedRowHandle = i
                gv.Focus()
                Return False
            End If
        Next
        ' Reached only when the loop met no ticked row.
        If Not bChecked Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0014, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Commits a cell still in edit so validation and the loop below read the typed value.
        gv.PostEditor()
        If Not IsValidTransfer() Then Exit Sub

        Dim master As New ClsStockTransfer.StockTransferMaster
        ' AUTONUMBER for a new transfer, otherwise the number from the last save or load, so a
        ' re-save passes its existing number.
        master.TxnNo = mstrTxnNo
        master.CompanyID = g_CompanyID
        ' Set on every save, so it reflects the latest save rather than the first.
        master.TxnDate = Now
        master.Status = "OPEN"
        master.OperationTask = txtOperationTask.Text.Trim
        master.CreateUser = g_CurrentUser.UserID
        master.ModUser = g_CurrentUser.UserID
        master.ReserveCol9 = CDate("1899-12-30")
        master.ReserveCol10 = CDate("1899-12-30")
        master.ReserveCol15 = memRemark.Text
        objTransfer.MasterInfo = master

        ' Both detail lists are cleared before the loop adds the ticked rows, so only the current
        ' ticks are sent.
        objTransfer.ClearBeforeDetail()
        objTransfer.ClearAfterDetail()
        For i As Integer = 0 To gv.RowCount - 1
            If Not CBool(gv.GetRowCellValue(i, "Chk")) Then Continue For
            ' Each ticked row yields a matched pair: a before row with the old location, balance
            ' and quantity, and an after row with the same serial and item, the old location as
            ' OriLocationCode and the row's own new location.
            Dim bf As New ClsStockTransfer.StockTransferDetailsBefore
            bf.SerialNo = gv.GetRowCellValue(i, "SerialNo").ToString
            bf.LocationCode = gv.GetRowCellValue(i, "LocationCode").ToString
            bf.ItemCode = gv.GetRowCellValue(i, "ItemCode").ToString
            bf.UOM = gv.GetRowCellValue(i, "ItemUOM").ToString
            bf.AvailableQty = Common.GetDouble(gv.GetRowCellValue(i, "ItemBalQty"))
            bf.BalToTransfer = Common.GetDouble(gv.GetRowCellValue(i, "TransferQty"))
            bf.ExpiryDate = CDate("1899-12-30")
            bf.ProduceDate = CDate("1899-12-30")
            bf.CompanyID = g_CompanyID
            objTransfer.AddBeforeRow(bf)

            Dim af As New ClsStockTransfer.StockTransferDetailsAfter
            af.SerialNo = bf.SerialNo
            af.OriLocationCode = bf.LocationCode
            af.ItemCode = bf.ItemCode
            af.UOM = bf.UOM
            af.LocationCode = gv.GetRowCellValue(i, "NewLocation").ToString.Trim
            af.TransferQty = bf.BalToTransfer
            af.ExpiryDate = CDate("1899-12-30")
            af.ProduceDate = CDate("1899-12-30")
            af.CompanyID = g_CompanyID
            af.OldSerialNo = bf.SerialNo
            objTransfer.AddAfterRow(af)
        Next

        If objTransfer.Save() Then
            ' The number is read back from MasterInfo after Save, so later saves, Confirm and Void
            ' use the assigned number.
            mstrTxnNo = objTransfer.MasterInfo.TxnNo
            txtTxnNo.Text = mstrTxnNo
            lblStatus.Text = "OPEN"
            ' The screen stays editable after a save, so lines can be changed and saved again
            ' before Confirm.
            cmdConfirm.Enabled = True
            cmdVoid.Enabled = True
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0004, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' On failure mstrTxnNo and the buttons are left as they were.
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0005, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        ' A blank number is ignored.
        If txtTxnNo.Text.Trim <> String.Empty Then Call LoadTxn(txtTxnNo.Text.Trim)
    End Sub

    ''' <summary>
    ''' Shows a saved transfer: master status and remark, and its lines as stock rows (old location,
    ''' quantity and new location). Only an OPEN transfer can be saved again, confirmed or voided.
    ''' </summary>
    Private Sub LoadTxn(ByVal strTxnNo As String)
        Dim crit As New ClsStockTransfer.GetTxnCriteria
        crit.TxnNo = strTxnNo
        crit.CompanyID = g_CompanyID
        ' If no master row is found, the screen keeps its current contents and mstrTxnNo.
        Dim dsMaster As DataSet = objTransfer.GetTransactionMaster(crit)
        If dsMaster Is Nothing OrElse dsMaster.Tables.Count = 0 OrElse dsMaster.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim drMaster As DataRow = dsMaster.Tables(0).Rows(0)
        ' mstrTxnNo changes only after a master row is found.
        mstrTxnNo = strTxnNo
        lblStatus.Text = drMaster("Status").ToString
        memRemark.Text = drMaster("ReserveCol15").ToString

        Dim dsDetail As DataSet = objTransfer.GetTransactionDetail(crit)
        ' Uses the column names of the search result, so the grid, IsValidTransfer and cmdSave
        ' handle loaded lines the same way.
        Dim dt As New DataTable("StockTable")
        dt.Columns.Add("SerialNo") : dt.Columns.Add("ItemCode") : dt.Columns.Add("ItemUOM") : dt.Columns.Add("LocationCode")
        dt.Columns.Add("ItemBalQty", GetType(Double))
        Call AddTransferColumns(dt)
        ' Without a before table the grid shows an empty table.
        If dsDetail IsNot Nothing AndAlso dsDetail.Tables.Contains("StockTransferDetailBefore") Then
            For Each drB As DataRow In dsDetail.Tables("StockTransferDetailBefore").Rows
                Dim dr As DataRow = dt.NewRow
                ' Loaded lines start ticked, so a re-save keeps all of them unless the user
                ' unticks some.
                dr("Chk") = True
                dr("SerialNo") = drB("SerialNo") : dr("ItemCode") = drB("ItemCode") : dr("ItemUOM") = drB("UOM")
                dr("LocationCode") = drB("LocationCode") : dr("ItemBalQty") = drB("AvailableQty") : dr("TransferQty") = drB("BalToTransfer")
                ' Quotes are doubled for Select. If several after rows share the serial, the first
                ' one's location is used; if none match, NewLocation stays DBNull, which
                ' validation reports as a missing location.
                Dim arrAfter() As DataRow = dsDetail.Tables("StockTransferDetailAfter").Select("SerialNo = '" & drB("SerialNo").ToString.Replace("'", "''") & "'")
                If arrAfter.Length > 0 Then dr("NewLocation") = arrAfter(0)("LocationCode")
                dt.Rows.Add(dr)
            Next
        End If
        dtStock = dt
        gc.DataSource = dtStock

        ' Compared trimmed and uppercased, so "open" also counts. Any other status locks the
        ' screen.
        Dim bOpen As Boolean = (lblStatus.Text.Trim.ToUpper = "OPEN")
        Call SetEditable(bOpen)
        cmdConfirm.Enabled = bOpen
        cmdVoid.Enabled = bOpen
    End Sub

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ' Nothing to confirm before the first save.
        If mstrTxnNo = "AUTONUMBER" Then Exit Sub
        Dim info As New ClsStockTransfer.ConfirmTransferInfo
        info.TxnNo = mstrTxnNo
        info.CompanyID = g_CompanyID
        info.UserID = g_CurrentUser.UserID
        info.OperationTask = txtOperationTask.Text.Trim
        Me.Cursor = Cursors.WaitCursor
        Dim bOK As Boolean = objTransfer.ConfirmTransferTxn(info)
        Me.Cursor = Cursors.Default
        If bOK Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0004, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reloading shows the status now stored and locks the screen if it is no longer OPEN.
            Call LoadTxn(mstrTxnNo)
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0005, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        ' Nothing to void before the first save.
        If mstrTxnNo = "AUTONUMBER" Then Exit Sub
        Dim info As New ClsStockTransfer.VoidInfo
        info.TxnNo = mstrTxnNo
        info.CompanyID = g_CompanyID
        info.UserID = g_CurrentUser.UserID
        If objTransfer.VoidTxn(info) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0004, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reloading shows the stored status and locks the screen if it is no longer OPEN.
            Call LoadTxn(mstrTxnNo)
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0005, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Call ClearScreen()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing goes through the main form's tab close handler, with this form as the sender.
        g_MainForm.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

End Class
