' Fills goods-receiving revision detail rows from the form's grid rows, one grid row per call.
' Each row is stamped with the current intRevTxnNo and company. Rows from gvNonInventory become
' NONI entries. Rows from gv become SUPPLY or SERVICE entries, depending on whether
' SupplyServiceItem is blank. For SUPPLY rows the store quantity is a sum of TotalUOMQty across
' the rows sharing a RowHandler, and that sum is also written back into the row's dblRcvdSQty
' cell. SERVICE rows borrow MoreDesc from the non-service row of their RowHandler group.
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Revision transaction number copied into every detail row built here. Nothing in these
    ''' methods assigns it, so whatever it holds at call time is what gets stored.
    ''' </summary>
    Private intRevTxnNo As Integer


    ''' <summary>
    ''' Returns the TotalUOMQty total of row i's RowHandler group and writes it into dblRcvdSQty,
    ''' storing DBNull instead of 0. A row with a location counts only the group's location-less
    ''' rows, while a row without one counts the whole group. A row whose SerialNo is not blank
    ''' matches neither branch, returns 0 and leaves dblRcvdSQty unchanged. Example: group 5 holds 3
    ''' and 4 with no location and 2 at a location, so the located row gets 7 and an unlocated row
    ''' gets 9.
    ''' </summary>
    Protected Function GetStoreQtyForRowWhereLocationIsEmpty(ByVal i As Integer) As Double
        'If Location is bind to an actual serial or if it is a non inventory item with location is empty then return storeQty
        If gv.GetRowCellValue(i, "strLctCode").ToString().Trim() <> String.Empty Then
            ' Only rows without a serial number are summed.
            If gv.GetRowCellValue(i, "SerialNo").ToString().Trim() = String.Empty Then
                Dim storeQty As Double = 0D
                Dim rowHandler As Integer = 0

                rowHandler = Integer.Parse(gv.GetRowCellValue(i, "RowHandler").ToString())
                Dim obj As Object = Nothing

                ' Compute runs on the DataView's underlying table, so any filter on the view is
                ' ignored. The current row has a location, so strLctCode='' leaves it out and the
                ' sum covers only its group's location-less rows.
                obj = TryCast(gv.DataSource, DataView).Table.Compute("SUM(TotalUOMQty)", "RowHandler=" & rowHandler & " AND strLctCode=''")

                ' Compute yields DBNull when no row matches, which leaves storeQty at 0.
                If Not obj Is Nothing AndAlso Not Convert.IsDBNull(obj) Then
                    storeQty = GetDouble(obj)
                End If

                ' A zero total is shown as an empty cell rather than as 0.
                If storeQty = 0 Then
                    gv.SetRowCellValue(i, "dblRcvdSQty", DBNull.Value)
                Else
                    gv.SetRowCellValue(i, "dblRcvdSQty", storeQty)
                End If
                Return storeQty
            End If
        ElseIf gv.GetRowCellValue(i, "SerialNo").ToString().Trim() = String.Empty Then
            Dim storeQty As Double = 0D
            Dim rowHandler As Integer = 0

            ' RowHandler groups the rows that belong to one line; the cell must hold an integer or
            ' Integer.Parse throws.
            rowHandler = Integer.Parse(gv.GetRowCellValue(i, "RowHandler").ToString())
            Dim obj As Object = Nothing

            ' The sum is taken over TotalUOMQty, so the total written into dblRcvdSQty is not
            ' summed again by a later call on a row of the same group.
            obj = TryCast(gv.DataSource, DataView).Table.Compute("SUM(TotalUOMQty)", "RowHandler=" & rowHandler & "")

            If Not obj Is Nothing AndAlso Not Convert.IsDBNull(obj) Then
                storeQty = GetDouble(obj)
            End If

            If storeQty = 0 Then
                gv.SetRowCellValue(i, "dblRcvdSQty", DBNull.Value)
            Else
                gv.SetRowCellValue(i, "dblRcvdSQty", storeQty)
            End If
            ' Same return as the located branch, except that the sum spans the whole group, this
            ' row included.
            Return storeQty
        End If

    End Function


    ''' <summary>
    ''' Copies one gvNonInventory row into _detailRow as a NONI entry. Unlike the SUPPLY path,
    ''' dbTotalStoreQty is read straight from the dblTotalStoreQty cell and nothing is written back
    ''' to the grid. Location, serial and store item fields are always blank here.
    ''' </summary>
    Protected Sub ContructValueForRevDetailNonInventory(ByRef _detailRow As clsNewGoodsReceiving.GoodsReceivingRevRelDetailTable, ByVal RowNumber As Integer)
        _detailRow.intIDX = gvNonInventory.GetRowCellValue(RowNumber, "intIDX").ToString()
        _detailRow.intRevTxnNo = Me.intRevTxnNo
        _detailRow.ItemType = "NONI"
        _detailRow.strPONO = gvNonInventory.GetRowCellValue(RowNumber, "strPONO").ToString()
        _detailRow.strItemCode = gvNonInventory.GetRowCellValue(RowNumber, "strItemCode").ToString()
        _detailRow.strItemDesc = GetString(gvNonInventory.GetRowCellValue(RowNumber, "strItemDesc"))
        _detailRow.strSuppItemCode = GetString(gvNonInventory.GetRowCellValue(RowNumber, "strSuppItemCode"))
        _detailRow.dblReceivedQty = GetDouble(gvNonInventory.GetRowCellValue(RowNumber, "dblReceivedQty"))
        _detailRow.dblPurchaseQty = GetDouble(gvNonInventory.GetRowCellValue(RowNumber, "dblPurchaseQty"))
        _detailRow.ReceivedUOM = GetString(gvNonInventory.GetRowCellValue(RowNumber, "strReceivedUOM"))
        _detailRow.PurchaseUOM = GetString(gvNonInventory.GetRowCellValue(RowNumber, "strPurchaseUOM"))
        ' ReceivedDate is assigned only when the cell has text, so a blank date leaves whatever
        ' _detailRow already held. Date.Parse reads the text using the current culture.
        If GetString(gvNonInventory.GetRowCellValue(RowNumber, "dtReceivedDate")) <> String.Empty Then
            _detailRow.ReceivedDate = Date.Parse(GetString(gvNonInventory.GetRowCellValue(RowNumber, "dtReceivedDate")))
        End If

        ' The reserve columns carry line number, PO quantity, current balance, variance quantity
        ' and variance remark as text. A DBNull cell becomes an empty string through ToString.
        _detailRow.strReserveCol1 = gvNonInventory.GetRowCellValue(RowNumber, "Line").ToString()
        _detailRow.strReserveCol2 = gvNonInventory.GetRowCellValue(RowNumber, "dblPOQty").ToString()
        _detailRow.strReserveCol3 = gvNonInventory.GetRowCellValue(RowNumber, "dblCurBalQty").ToString()
        _detailRow.strReserveCol4 = gvNonInventory.GetRowCellValue(RowNumber, "dblVariQty").ToString()
        _detailRow.strReserveCol5 = gvNonInventory.GetRowCellValue(RowNumber, "VariRemark").ToString()

        _detailRow.intCompanyID = SystemCurrentCompanyID
        _detailRow.dbTotalStoreQty = GetDouble(gvNonInventory.GetRowCellValue(RowNumber, "dblTotalStoreQty"))

        'Add in location code
        _detailRow.strLctCode = String.Empty
        _detailRow.strSerialNo = String.Empty

        'For PO item with multiple store item code
        _detailRow.strStoreItemCode = String.Empty
        _detailRow.strStoreItemUOM = String.Empty
    End Sub

    ''' <summary>
    ''' Copies one gv row into _detailRow, choosing SUPPLY when SupplyServiceItem is blank and
    ''' SERVICE otherwise. The two kinds store different data in the same reserve columns, so
    ''' ItemType decides how strReserveCol2 through dtReserveCol8 are read.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewGoodsReceiving.GoodsReceivingRevRelDetailTable, ByVal RowNumber As Integer)

        'Inventory Item Detail
        If gv.GetRowCellValue(RowNumber, "SupplyServiceItem").ToString().Trim() = String.Empty Then
            _detailRow.intIDX = gv.GetRowCellValue(RowNumber, "intIDX").ToString()
            _detailRow.intRevTxnNo = Me.intRevTxnNo
            _detailRow.ItemType = "SUPPLY"
            _detailRow.strPONO = gv.GetRowCellValue(RowNumber, "strPONO").ToString()
            _detailRow.strItemCode = gv.GetRowCellValue(RowNumber, "strItemCode").ToString()
            _detailRow.strItemDesc = GetString(gv.GetRowCellValue(RowNumber, "strItemDesc"))
            _detailRow.strSuppItemCode = GetString(gv.GetRowCellValue(RowNumber, "strSuppItemCode"))
            _detailRow.dblReceivedQty = GetDouble(gv.GetRowCellValue(RowNumber, "dblReceivedQty"))
            _detailRow.dblPurchaseQty = GetDouble(gv.GetRowCellValue(RowNumber, "dblPurchaseQty"))
            _detailRow.ReceivedUOM = GetString(gv.GetRowCellValue(RowNumber, "strReceivedUOM"))
            _detailRow.PurchaseUOM = GetString(gv.GetRowCellValue(RowNumber, "strPurchaseUOM"))
            If GetString(gv.GetRowCellValue(RowNumber, "dtReceivedDate")) <> String.Empty Then
                _detailRow.ReceivedDate = Date.Parse(GetString(gv.GetRowCellValue(RowNumber, "dtReceivedDate")))
            End If

            ' For SUPPLY rows strReserveCol3 holds the box quantity, whereas the NONI path puts
            ' the current balance there.
            _detailRow.strReserveCol1 = gv.GetRowCellValue(RowNumber, "Line").ToString()
            _detailRow.strReserveCol2 = gv.GetRowCellValue(RowNumber, "dblPOQty").ToString()
            _detailRow.strReserveCol3 = gv.GetRowCellValue(RowNumber, "dblBoxQty").ToString()
            _detailRow.strReserveCol4 = gv.GetRowCellValue(RowNumber, "dblCurBalQty").ToString()
            '16 Sept 2010 : Remarks
            _detailRow.strReserveCol5 = gv.GetRowCellValue(RowNumber, "VariRemark").ToString()
            _detailRow.strReserveCol6 = gv.GetRowCellValue(RowNumber, "VariStatus").ToString()

            ' Manufacture and expiry dates are stored twice: in these reserve date columns and
            ' again in ProduceDate and ExpiryDate.
            _detailRow.dtReserveCol7 = GetDateTime(gv.GetRowCellValue(RowNumber, "ManufactureDate"))
            _detailRow.dtReserveCol8 = GetDateTime(gv.GetRowCellValue(RowNumber, "ExpiredDate"))

            _detailRow.bReserveCol9 = GetBoolean(gv.GetRowCellValue(RowNumber, "blnCheck1"))
            _detailRow.bReserveCol10 = GetBoolean(gv.GetRowCellValue(RowNumber, "blnCheck2"))

            _detailRow.BatchNo = GetString(gv.GetRowCellValue(RowNumber, "BatchNo"))
            _detailRow.LotNo = GetString(gv.GetRowCellValue(RowNumber, "LotNo"))

            '21 Apr 2010 D
            'Solve issue where record duplicate by the amount of location row when plant is selected
            'Put in same strPacking In Post XtraMRN
            _detailRow.Packing = GetString(gv.GetRowCellValue(RowNumber, "Packing"))
            _detailRow.ProdStage = GetString(gv.GetRowCellValue(RowNumber, "ProductionStage"))
            _detailRow.WoNo = GetString(gv.GetRowCellValue(RowNumber, "WoNo"))
            _detailRow.ExpiryDate = GetDateTime(gv.GetRowCellValue(RowNumber, "ExpiredDate"))
            _detailRow.ProduceDate = GetDateTime(gv.GetRowCellValue(RowNumber, "ManufactureDate"))

            _detailRow.intCompanyID = SystemCurrentCompanyID
            ' This call also rewrites the row's dblRcvdSQty cell in gv. The value stored is the
            ' group sum, not this row's own quantity.
            _detailRow.dbTotalStoreQty = GetStoreQtyForRowWhereLocationIsEmpty(RowNumber)

            'MoreDesc                   5 Apr 2011 B
            _detailRow.MoreDesc = GetString(gv.GetRowCellValue(RowNumber, "MoreDesc"))
            '                           5 Apr 2011 E

            'Add in location code
            _detailRow.strLctCode = String.Empty
            _detailRow.strSerialNo = String.Empty

            'For PO item with multiple store item code
            _detailRow.strStoreItemCode = String.Empty
            _detailRow.strStoreItemUOM = String.Empty

        Else
            'Service item detail
            _detailRow.intIDX = gv.GetRowCellValue(RowNumber, "intIDX").ToString()
            _detailRow.intRevTxnNo = Me.intRevTxnNo
            ' Service rows carry no PO, item or quantity data of their own. These fields are
            ' blanked, and ReceivedDate is not assigned at all.
            _detailRow.ItemType = "SERVICE"
            _detailRow.strPONO = String.Empty
            _detailRow.strItemCode = String.Empty
            _detailRow.strItemDesc = String.Empty
            _detailRow.strSuppItemCode = String.Empty
            _detailRow.dblReceivedQty = 0
            _detailRow.dblPurchaseQty = 0
            _detailRow.PurchaseUOM = String.Empty
            _detailRow.ReceivedUOM = String.Empty

            ' Here the reserve columns hold supply codes, description, the status change and the
            ' DoneOn and ScheduledOn dates instead of PO data.
            _detailRow.strReserveCol1 = gv.GetRowCellValue(RowNumber, "Line").ToString()
            _detailRow.strReserveCol2 = gv.GetRowCellValue(RowNumber, "nywSupplyCode").ToString()
            _detailRow.strReserveCol3 = gv.GetRowCellValue(RowNumber, "NewSupplyCode").ToString()
            _detailRow.strReserveCol4 = gv.GetRowCellValue(RowNumber, "SupplyDesc").ToString()
            '16 Sept 2010 : StatusTo
            _detailRow.strReserveCol5 = gv.GetRowCellValue(RowNumber, "StatusFrom").ToString()
            _detailRow.strReserveCol6 = gv.GetRowCellValue(RowNumber, "StatusTo").ToString()

            _detailRow.dtReserveCol7 = GetDateTime(gv.GetRowCellValue(RowNumber, "DoneOn"))
            _detailRow.dtReserveCol8 = GetDateTime(gv.GetRowCellValue(RowNumber, "ScheduledOn"))

            ' Both flags are fixed True for service rows rather than read from blnCheck1 and
            ' blnCheck2.
            _detailRow.bReserveCol9 = True
            _detailRow.bReserveCol10 = True

            _detailRow.intCompanyID = SystemCurrentCompanyID

            'MoreDesc                   29 Mar 2011 B
            _detailRow.MoreDesc = GetString(GetNonServiceRowValue(RowNumber, "MoreDesc"))
            '                           29 Mar 2011 E

            'Add in location code
            _detailRow.strLctCode = GetString(gv.GetRowCellValue(RowNumber, "strLctCode"))
            ' Unlike SUPPLY and NONI rows, service rows keep their own location and serial number,
            ' and their store quantity is their own TotalUOMQty rather than a group sum.
            _detailRow.strSerialNo = GetString(gv.GetRowCellValue(RowNumber, "strSerialNo"))

            'For Supply Service
            _detailRow.dbTotalStoreQty = GetDouble(gv.GetRowCellValue(RowNumber, "TotalUOMQty").ToString())
            ' Store item code and UOM are filled only for service rows; both other paths leave
            ' them blank.
            _detailRow.strStoreItemCode = GetString(gv.GetRowCellValue(RowNumber, "StoreItemCode"))
            _detailRow.strStoreItemUOM = GetString(gv.GetRowCellValue(RowNumber, "StoreItemUOM"))
        End If
    End Sub

    '29 Mar 2011 Purpose: To get MoreDesc
    Private Function GetNonServiceRowValue(ByVal rowNumber As Integer, ByVal columnName As String) As Object
        ' x starts as a new plain Object, not Nothing or DBNull, and is returned unchanged when no
        ' non-service row is found.
        Dim x As Object = New Object
        'Search it is in the same part
        Dim RowHandler As Integer = GetInteger(gv.GetRowCellValue(rowNumber, "RowHandler"))
        ' A RowHandler of -1 skips the lookup entirely.
        If RowHandler <> -1 Then
            ' Select searches gc's underlying table for the group's rows with blnSupplyService=0.
            ' When several match, the first one returned supplies the value.
            Dim rowValue As DataRow() = TryCast(gc.DataSource, DataView).Table.Select("RowHandler=" & RowHandler.ToString() & " AND blnSupplyService=0")
            If rowValue.Length > 0 Then
                x = rowValue(0).Item(columnName)
            End If
        End If
        Return x
    End Function
    '29 Mar 2011 End
End Class
