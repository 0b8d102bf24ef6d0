' Handles storing an inventory item into locations: it checks the typed quantity, resolves the
' item code through a search dialog, lets the user pick target locations, builds one label job per
' picked location row, and writes the quantity line through a temporary-table insert. PrintLabel
' shows a location picker and copies the chosen table into tmpSearchResult, then refreshes the
' storage grid, the map views and the formula. InitialGridStorageInGridview turns each picked row
' into a label job, prints it at once in mobile mode, and merges its serial number into the
' location-result grid and the result memo. tmpSearchResult, arrPrintValue and dsPOItem are the
' shared state between these steps, and each new pick replaces the previous one.
Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports LocationTreeView = Chronos.EStockCard

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variable declaration"
    ''' <summary>
    ''' Extra label fields, as rows with COLUMN_NAME, VDT_VALUE and VDT_TYPE; when it is Nothing or
    ''' has no rows, labels get only the fixed fields.
    ''' </summary>
    Private dsPOItem As DataSet
    ''' <summary>
    ''' Map index passed to RefreshGridColumn and RefreshGrid after each location pick.
    ''' </summary>
    Private intCurrentMap As Integer
    ''' <summary>
    ''' Nothing until the first pick; after that the same object is reused and its tables are
    ''' cleared, so Tables(0) always holds the latest selection.
    ''' </summary>
    Private tmpSearchResult As SearchResult
    ''' <summary>
    ''' One clsPrintLabelInfo per row of the latest location result; cleared at the start of each
    ''' rebuild.
    ''' </summary>
    Private arrPrintValue As New ArrayList
    ' The labels Reprint sends again are the ones the location choice collects (arrPrintValue).
    Private ReadOnly Property PrintArrList As ArrayList
        Get
            Return arrPrintValue
        End Get
    End Property
#End Region

#Region "Validation Method"

    ''' <summary>
    ''' Returns 0 when TxtQty holds a positive number with no more decimals than
    ''' gc_intQtyDecimalPoint, otherwise -1; the checks run in order and stop at the first failure.
    ''' </summary>
    Private Function clsValidation() As Integer

        If TxtQty.Text.Trim = String.Empty Then

            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_QUANTITY_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtQty.Focus()
            Return -1
        End If

        If Not IsNumeric(TxtQty.Text) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtQty.Focus()
            Return -1
        End If

        ' CDbl cannot fail here because IsNumeric has already passed.
        If CDbl(TxtQty.Text) <= 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtQty.Focus()
            Return -1
        End If

        ' Scaling turns the decimal limit into an integer test, e.g. with 2 decimals 1.234 becomes
        ' 123.4, which is 0.4 from 123 and fails, while 1.23 becomes 123 and passes; the 0.0000001
        ' margin absorbs floating-point error such as 122.99999999.
        Dim dblScaledQty As Double = CDbl(TxtQty.Text) * 10 ^ gc_intQtyDecimalPoint
        If Math.Abs(dblScaledQty - Math.Round(dblScaledQty)) > 0.0000001 Then
            ' No message is shown here: the box is rewritten to the rounded value (1.234 becomes
            ' 1.23) and -1 makes the user confirm that value by submitting again.
            TxtQty.Text = Math.Round(CDbl(TxtQty.Text), gc_intQtyDecimalPoint)
            Return -1
        End If

        Return 0
    End Function
#End Region

#Region "Grid Look Up Edit Enter Key Function"

    ''' <summary>
    ''' Opens the inventory item search, seeded with the current editor value or with an empty
    ''' string when none is set. If the search reports failure the editor is left as it was; if it
    ''' succeeds, only the first returned code is used, and an empty result clears the editor.
    ''' </summary>
    Private Sub LookUpEditNext()
        If ItemLookupEdit.EditValue Is Nothing OrElse ItemLookupEdit.EditValue.ToString = String.Empty Then
            Dim tmpReturnItemCodeResult As SearchItemResult
            tmpReturnItemCodeResult = XtraFrmSearchItem.SearchItemResults(String.Empty, False, ItemType.Inventory)

            If tmpReturnItemCodeResult.bStatus Then
                Dim strReturnCode As String = String.Empty
                If tmpReturnItemCodeResult.arrItemCode.Count > 0 Then
                    strReturnCode = tmpReturnItemCodeResult.arrItemCode.Item(0).ToString
                End If
                ItemLookupEdit.EditValue = strReturnCode
                ItemLookupEdit.Text = strReturnCode

            End If

            tmpReturnItemCodeResult = Nothing
        Else
            Dim tmpReturnItemCodeResult As SearchItemResult
            tmpReturnItemCodeResult = XtraFrmSearchItem.SearchItemResults(ItemLookupEdit.EditValue.ToString, False, ItemType.Inventory)
            If tmpReturnItemCodeResult.bStatus Then
                Dim strReturnCode As String = String.Empty
                If tmpReturnItemCodeResult.arrItemCode.Count > 0 Then
                    strReturnCode = tmpReturnItemCodeResult.arrItemCode.Item(0).ToString
                End If
                ItemLookupEdit.EditValue = strReturnCode
                ItemLookupEdit.Text = strReturnCode

            End If

            tmpReturnItemCodeResult = Nothing

        End If
    End Sub
#End Region

#Region "Function for to Search Location for Storage In"

    ''' <summary>
    ''' Shows a location picker limited to intPO selections. Once the user confirms, it loads the
    ''' chosen locations into tmpSearchResult and rebuilds the views that depend on them. Cancelling
    ''' leaves every grid and the print list unchanged.
    ''' </summary>
    Private Sub PrintLabel(ByVal intPO As Integer)

        ' The mapping flag chooses between the tree picker and the list picker bound to
        ' ic_location_balance; both branches then run the same refresh sequence.
        If gc_bolPurchaseOrderMapping = True Then 'CPM

            Dim frmSearchLocation As LocationTreeView.ClsLocationTree
            frmSearchLocation = New LocationTreeView.ClsLocationTree
            frmSearchLocation.StartPosition = FormStartPosition.CenterScreen

            frmSearchLocation.MaximumAllowSelect = intPO
            frmSearchLocation.DataReturnType = LocationTreeView.ClsLocationTree.ReturnType.DataSet

            frmSearchLocation.WindowState = FormWindowState.Normal
            ' Modal, so the result checks below run only after the picker closes.
            frmSearchLocation.ShowDialog()
            If Not frmSearchLocation.Canceled Then 'CPM

                If Not tmpSearchResult Is Nothing Then

                    ' Clearing first keeps exactly one table in the dataset, so Tables(0) is the
                    ' new selection and not the previous one.
                    tmpSearchResult.ReturnDataSet.Tables.Clear()

                    ' Copy is needed because a DataTable can belong to only one DataSet; adding
                    ' the picker's own table while it still sits in the picker's dataset would
                    ' throw.
                    tmpSearchResult.ReturnDataSet.Tables.Add(frmSearchLocation.ReturnDataset.Tables(0).Copy())

                    InitialGridStorageInGridview(intPO)

                    If Not LayoutControlItem7.IsHidden Then
                        RefreshGridColumn(intCurrentMap)
                    End If

                    If Not LayoutControlItemNewLocationMap.IsHidden Then
                        RefreshGrid(intCurrentMap)
                    End If

                    Call Onload_formula(True)

                    ' Moves focus forward two controls after a re-pick but six after the first
                    ' pick; the list-picker branch moves no focus.
                    SendKeys.Send("{TAB 2}")
                Else
                    tmpSearchResult = New SearchResult
                    tmpSearchResult.UserID = gc_AdminUser.UserID

                    tmpSearchResult.ReturnDataSet.Tables.Add(frmSearchLocation.ReturnDataset.Tables(0).Copy())

                    InitialGridStorageInGridview(intPO)

                    If Not LayoutControlItem7.IsHidden Then
                        RefreshGridColumn(intCurrentMap)
                    End If

                    If Not LayoutControlItemNewLocationMap.IsHidden Then
                        RefreshGrid(intCurrentMap)
                    End If

                    Call Onload_formula(True)

                    SendKeys.Send("{TAB 6}")
                End If
            End If

            ' The picker is disposed here whether or not it was cancelled, after its dataset has
            ' been copied.
            If Not frmSearchLocation.IsDisposed Then
                frmSearchLocation.Dispose()
                frmSearchLocation = Nothing
            End If

        Else
            Dim frmSearchLocation As XtraFrmSearchLocation
            frmSearchLocation = New XtraFrmSearchLocation
            frmSearchLocation.StartPosition = FormStartPosition.CenterScreen

            frmSearchLocation.MaximumAllowSelect = intPO
            frmSearchLocation.Table = "ic_location_balance" 'CPM
            frmSearchLocation.DataReturnType = XtraFrmSearchLocation.ReturnType.DataSet

            frmSearchLocation.WindowState = FormWindowState.Normal
            frmSearchLocation.ShowDialog()
            If Not frmSearchLocation.Canceled Then 'CPM

                If Not tmpSearchResult Is Nothing Then

                    tmpSearchResult.ReturnDataSet.Tables.Clear()

                    tmpSearchResult.ReturnDataSet.Tables.Add(frmSearchLocation.ReturnDataset.Tables(0).Copy())

                    InitialGridStorageInGridview(intPO)

                    If Not LayoutControlItem7.IsHidden Then
                        RefreshGridColumn(intCurrentMap)
                    End If

                    If Not LayoutControlItemNewLocationMap.IsHidden Then
                        RefreshGrid(intCurrentMap)
                    End If

                    Call Onload_formula(True)

                Else

                    tmpSearchResult = New SearchResult
                    tmpSearchResult.UserID = gc_AdminUser.UserID

                    tmpSearchResult.ReturnDataSet.Tables.Add(frmSearchLocation.ReturnDataset.Tables(0).Copy())

                    InitialGridStorageInGridview(intPO)

                    If Not LayoutControlItem7.IsHidden Then
                        RefreshGridColumn(intCurrentMap)
                    End If

                    If Not LayoutControlItemNewLocationMap.IsHidden Then
                        RefreshGrid(intCurrentMap)
                    End If

                    Call Onload_formula(True)

                End If

            End If

            If Not frmSearchLocation.IsDisposed Then
                frmSearchLocation.Dispose()
                frmSearchLocation = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Expects columns From_User, To_User, IN_SERIAL_NO and LOCATION_CODE in each row. A Nothing
    ''' table changes nothing, so the previous print list and memo stay as they were.
    ''' </summary>
    Private Sub InitialGridStorageInGridview(ByVal dvResult As DataTable)


        Dim tmpdrfound As DataRow
        If Not dvResult Is Nothing Then
            arrPrintValue.Clear()
            MemoResult.Text = String.Empty
            Dim strshowresulttext As New System.Text.StringBuilder
            For Each drFound As DataRow In dvResult.Rows

                Dim PrintNameValue As New Specialized.NameValueCollection

                Dim Itemclasscode As DataRow
                ' The item's own non-blank columns go in first, so any later Set with the same key
                ' overrides them.
                Itemclasscode = LookupItem(gc_dbDesign, gc_intCompanyID, ItemLookupEdit.EditValue.ToString.Trim, True)
                If Itemclasscode IsNot Nothing Then

                    For Each classcodecol As DataColumn In Itemclasscode.Table.Columns
                        If Itemclasscode.Item(classcodecol).ToString.Trim <> String.Empty Then
                            PrintNameValue.Set(classcodecol.ColumnName, Itemclasscode.Item(classcodecol).ToString)
                        End If
                    Next

                End If

                ' NameValueCollection.Set replaces any earlier value, so these fixed fields win
                ' over item columns of the same name; e.g. an item column ITEM_QUANTITY is
                ' replaced by the typed quantity.
                PrintNameValue.Set("ITEM_CODE", ItemLookupEdit.EditValue.ToString)

                PrintNameValue.Set("ITEM_UOM", itemUOMLookup.EditValue.ToString)

                PrintNameValue.Set("ITEM_QUANTITY", TxtQty.Text.Trim)

                ' ITEM_SERIAL carries today's date in gc_DateFormat, not the row's IN_SERIAL_NO.
                PrintNameValue.Set("ITEM_SERIAL", Format(Today, gc_DateFormat))

                PrintNameValue.Set("FROM_USER", drFound("From_User").ToString)

                PrintNameValue.Set("TO_USER", drFound("To_User").ToString)

                PrintNameValue.Set("USER_ID", gc_AdminUser.UserID)

                ' Print additional fields ex:disp_PurchaseOrder_dtl
                If Not dsPOItem Is Nothing Then
                    If dsPOItem.Tables.Count > 0 Then
                        If dsPOItem.Tables(0).Rows.Count > 0 Then
                            For Each dr As DataRow In dsPOItem.Tables(0).Rows
                                ' Deleted rows, ITEM_BALANCE_QUANTITY and blank values are
                                ' skipped; the remaining extra fields are set last among the data
                                ' fields and so override item and fixed fields of the same name.
                                If dr.RowState <> DataRowState.Deleted AndAlso dr("COLUMN_NAME").ToString <> "ITEM_BALANCE_QUANTITY" AndAlso dr("VDT_VALUE").ToString.Trim <> String.Empty Then
                                    Dim strType As String
                                    strType = dr("VDT_TYPE").ToString
                                    If strType = gc_Numeric Then
                                        PrintNameValue.Set(dr("COLUMN_NAME").ToString, dr("VDT_VALUE").ToString)
                                    ElseIf strType = gc_Date Then
                                        ' Only values that parse as dates are reformatted; an
                                        ' unparseable value in a date-typed field is printed as
                                        ' stored.
                                        If IsDate(dr("VDT_VALUE").ToString) Then
                                            PrintNameValue.Set(dr("COLUMN_NAME").ToString, Format(CDate(dr("VDT_VALUE").ToString), gc_DateFormat))
                                        Else
                                            PrintNameValue.Set(dr("COLUMN_NAME").ToString, dr("VDT_VALUE").ToString)
                                        End If
                                    Else
                                        PrintNameValue.Set(dr("COLUMN_NAME").ToString, dr("VDT_VALUE").ToString)
                                    End If
                                End If
                                dr = Nothing
                            Next
                        End If
                    End If
                End If

                PrintNameValue.Set("Issue_time", Format(Now, gc_TimeFormat))
                PrintNameValue.Set("Issue_by", gc_AdminUser.UserName)

                Dim prtPrintValue As New clsPrintLabelInfo
                Dim tmpPrn As New clsLabelPrintingEngine
                prtPrintValue.intCompanyID = gc_intCompanyID
                prtPrintValue.strOperation = "STORAGEIN"

                prtPrintValue.PreviewOnly = False
                prtPrintValue.PrintValue = PrintNameValue
                ' The job is stored before any printing, so Reprint has it even when the immediate
                ' print below reports an error.
                arrPrintValue.Add(prtPrintValue)

                ' Only mobile mode prints at once, opening and closing the design connection
                ' around each label; any status not listed below shows no message.
                If gc_bolMobile = True Then

                    gc_dbDesign.OpenDB()

                    Select Case tmpPrn.PrintLabelByName(gc_dbDesign, prtPrintValue)
                        Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Select

                    gc_dbDesign.CloseDB()
                End If

                PrintNameValue = Nothing
                prtPrintValue = Nothing
                tmpPrn = Nothing

                ' Rows.Find searches by primary key, so the grid's table must have one keyed on
                ' the ConvertSerial4DB form of the serial. When no row matches, the grid is left
                ' alone but the memo still lists the serial.
                tmpdrfound = CType(CType(GridViewLocationResult.DataSource, DataView).Table.Rows.Find(ConvertSerial4DB(drFound("IN_SERIAL_NO").ToString.Trim)), System.Data.DataRow)
                If Not tmpdrfound Is Nothing Then
                    Dim strshowserialno As String = String.Empty
                    strshowserialno = tmpdrfound("IN_SERIAL_NOS").ToString
                    If strshowserialno.Trim <> String.Empty Then
                        ' Serials accumulate in one cell, e.g. existing "S1" plus row serial "S2"
                        ' gives "S1" & gc_strCommanSeparate & "S2".
                        tmpdrfound.Item("IN_SERIAL_NOS") = CStr(strshowserialno & gc_strCommanSeparate & drFound("IN_SERIAL_NO").ToString)
                    Else
                        tmpdrfound.Item("IN_SERIAL_NOS") = CStr(drFound("IN_SERIAL_NO").ToString)
                    End If

                    tmpdrfound.Item("IN_OLD_QUANTITY") = GetInventoryInfo(gc_dbDesign, ItemLookupEdit.Text, drFound("IN_SERIAL_NO").ToString, gc_intCompanyID)
                    ' LoadDataRow with OverwriteChanges matches the row by key and sets both
                    ' current and original values, so the edit leaves the row Unchanged instead of
                    ' Modified.
                    CType(GridViewLocationResult.DataSource, DataView).Table.LoadDataRow(tmpdrfound.ItemArray, LoadOption.OverwriteChanges)
                End If

                strshowresulttext.Append(My.Resources.Msg_IN_SERIAL_NO & drFound("IN_SERIAL_NO").ToString & vbNewLine)
                strshowresulttext.Append(My.Resources.Msg_IN_STORE_AT_LOCATION & drFound("LOCATION_CODE").ToString)
                strshowresulttext.Append(vbNewLine & vbNewLine)
                tmpdrfound = Nothing
                drFound = Nothing
            Next
            ' Refreshing and applying the saved layout once after the loop avoids redrawing the
            ' grid for every row.
            GridViewLocationResult.RefreshData()
            GridViewLocationResult.OptionsSelection.EnableAppearanceFocusedRow = False
            Call ShowGridLayout(GridViewLocationResult, Me.Name, gc_AdminUser.UserID, gc_intCompanyID)
            MemoResult.Text = strshowresulttext.ToString
            strshowresulttext = Nothing
        End If
    End Sub

#End Region

#Region "SQL Update Function"

    ''' <summary>
    ''' Opens the connection, inserts the screen's quantity line into a session temporary table,
    ''' drops it again and closes. It returns True when the insert reports a row count and False
    ''' when it reports -1 or any step throws. The quantity comes from TxtQty through
    ''' Common.GetDouble, the unit from itemUOMLookup, and the time is Now at the call.
    ''' </summary>
    Private Function clsSQLInsert(ByRef dbDesign As DBsetting) As Boolean
        Try
            Dim tmpCmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand
            dbDesign.OpenDB()

            tmpCmd.CommandType = CommandType.Text
            tmpCmd.Connection = dbDesign.DBConnection

            ' A # table is local to the connection's session; every command here reuses tmpCmd on
            ' the one open connection, so the insert and drop see this table.
            tmpCmd.CommandText = "Create table #AllInsert(cid int,s int,t int,q int,u char(20),v int ,d datetime)"
            tmpCmd.ExecuteNonQuery()

            tmpCmd.CommandText = "Insert Into #AllInsert(cid ,s,t,q ,u,v,d )" & _
                            " Values(@CompanyID,@StockID,@TranTypeID,@TranQty,@TranUOM,@UserID,@TranDatetime)"
            ' The line the screen holds; it has no stock or transaction type id for it (both NULL).
            tmpCmd.Parameters.AddWithValue("@CompanyID", gc_intCompanyID)
            tmpCmd.Parameters.AddWithValue("@StockID", DBNull.Value)
            tmpCmd.Parameters.AddWithValue("@TranTypeID", DBNull.Value)
            tmpCmd.Parameters.AddWithValue("@TranQty", Common.GetDouble(TxtQty.Text))
            tmpCmd.Parameters.AddWithValue("@TranUOM", itemUOMLookup.Text)
            tmpCmd.Parameters.AddWithValue("@UserID", gc_AdminUser.intCurUserID)
            tmpCmd.Parameters.AddWithValue("@TranDatetime", Now)

            Dim iRev As Integer
            iRev = tmpCmd.ExecuteNonQuery

            ' ExecuteNonQuery gives -1 when no affected-row count is reported; that case is
            ' treated as failure but still drops the table and closes first.
            If iRev = -1 Then
                tmpCmd.CommandText = "Drop table #AllInsert"
                tmpCmd.ExecuteNonQuery()
                dbDesign.CloseDB()
                tmpCmd.Dispose()
                tmpCmd = Nothing
                Return False
            End If

            ' Dropping before closing frees the #AllInsert name, so a later Create in the same
            ' session does not fail on an existing table.
            tmpCmd.CommandText = "Drop table #AllInsert"
            tmpCmd.ExecuteNonQuery()
            dbDesign.CloseDB()
            tmpCmd.Dispose()
            Return True

        Catch ex As Exception
            ' On an exception the table is not dropped here; the connection is closed and the
            ' message shown, and the caller gets False.
            dbDesign.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function


#End Region
End Class
