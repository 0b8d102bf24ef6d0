' Reads the stock-edit data of one company: batch and serial stock rows, serial movement rows,
' audit trail entries, the date range of stock updates, and whether an audit transaction number
' exists. Each Get method rebuilds the shared adapter, DataSet and StringBuilder fields, opens the
' DBsetting connection, fills one named table, disposes the adapter and closes the connection. A
' failure shows a message box and the method still returns its new DataSet as far as it was
' filled. The three structures each hold one edited row for UpdateMaster in the other part of the
' class, and their fields follow the columns these queries return.
Imports DevExpress.XtraEditors

Partial Public Class clsStockEdit
#Region "Member Variables"
    ''' <summary>
    ''' Replaced by each Get method before its query and returned to the caller even when the query
    ''' fails, so a DataSet returned earlier is not changed by a later call.
    ''' </summary>
    Private dsData As DataSet
    ''' <summary>
    ''' Created anew by each query method and disposed after Fill or in the Catch.
    ''' </summary>
    Private mySQLAdapter As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' SQL text built by GetStock, GetSRMovement and GetStockEditTxn; set to Nothing once the query
    ''' has run or failed.
    ''' </summary>
    Private SB As System.Text.StringBuilder
#End Region
#Region "Struct table"
    ''' <summary>
    ''' One edited stock row. UpdateMaster writes a row to cpStock only when TxnType is "SM" and
    ''' RowState is "MODIFIED", and it finds the stored row by SerialNo alone even though TxnNo and
    ''' BatchNo are also marked as keys here. TxnNo, UpdateDatetime and UpdateUserID are not
    ''' written; every field from BatchNo to txn_task_code is.
    ''' </summary>
    Public Structure EditStockTable
        Dim TxnNo As Integer           ' Primary Key
        Dim TxnType As String
        Dim SerialNo As String              ' Primary Key
        Dim BatchNo As String              ' Primary Key
        Dim LotNo As String
        Dim OrderNo As String
        Dim ProduceDate As Date
        Dim ExpiryDate As Date
        Dim UnitPrice As Double
        Dim UnitCurrency As String
        Dim SellingPrice As Double
        Dim SellingCurrency As String
        Dim Remark As String
        Dim OurDONo As String
        Dim VDONo As String
        Dim OurPONo As String
        Dim CustPONo As String
        Dim OurInvoiceNo As String
        Dim VInvoiceNo As String
        Dim WONo As String
        Dim Packing As String
        Dim SuppName As String
        Dim CustName As String
        Dim RefNo As String
        Dim CustInvoiceNo As String
        Dim ProdStage As String
        Dim WarrantyStart As Date
        Dim WarrantyEnd As Date
        Dim UpdateDatetime As Date
        Dim UpdateUserID As String
        Dim ReserveCol1 As String
        Dim ReserveCol2 As String
        Dim ReserveCol3 As String
        Dim ReserveCol4 As String
        Dim ReserveCol5 As String
        Dim ReserveCol6 As String
        Dim ReserveCol7 As Date
        Dim ReserveCol8 As Date
        Dim ReserveCol9 As Boolean
        Dim ReserveCol10 As Boolean
        Dim OutReserveCol1 As String
        Dim OutReserveCol2 As String
        Dim OutReserveCol3 As String
        Dim OutReserveCol4 As String
        Dim OutReserveCol5 As String
        Dim OutReserveCol6 As String
        Dim OutReserveCol7 As Date
        Dim OutReserveCol8 As Date
        Dim OutReserveCol9 As Boolean
        Dim OutReserveCol10 As Boolean
        Dim RowState As String
        Dim ItemDesc As String
        Dim qty As Double

        'Add SalesQuotation
        Dim reserve_qty As Double
        'end Add SalesQuotation

        'Add SalesQuotation
        Dim itemSpec As String
        Dim item_group As String
        Dim item_category As String
        Dim item_epc As String
        Dim item_dimension As String
        Dim item_manufacturer As String
        Dim txntask As String
        Dim txn_task_code As String
        'end Add SalesQuotation
    End Structure
    ''' <summary>
    ''' Header of one edit as kept in AuditTrail; UpdateMaster writes only the first entry of
    ''' lsEditAuditTable to cpEditAudit, matched on TxnNo and CompanyID. ReserveCol9 to 12 go out as
    ''' plain numbers, and ReserveCol13 and 14 as dates, where the unset Date value is written as
    ''' Null.
    ''' </summary>
    Public Structure EditAuditTable
        Dim TxnNo As Integer           ' Primary Key
        Dim TxnDatetime As String
        Dim CreatorUserID As String
        Dim UpdateDatetime As String
        Dim UpdateUserID As String
        Dim StatusID As Integer
        Dim Remark As String
        Dim CompanyID As Integer
        Dim ReserveCol1 As String
        Dim ReserveCol2 As String
        Dim ReserveCol3 As String
        Dim ReserveCol4 As String
        Dim ReserveCol5 As String
        Dim ReserveCol6 As String
        Dim ReserveCol7 As String
        Dim ReserveCol8 As String
        Dim ReserveCol9 As Double
        Dim ReserveCol10 As Double
        Dim ReserveCol11 As Double
        Dim ReserveCol12 As Double
        Dim ReserveCol13 As Date
        Dim ReserveCol14 As Date
        Dim ReserveCol15 As String
    End Structure
    ''' <summary>
    ''' One edited serial movement row. UpdateMaster writes it to cpSRMovement when TxnType is "SR"
    ''' and RowState is "MODIFIED", and finds the stored row by TxnNoSR, SeqNo and SerialNo
    ''' together; TxnNo plays no part in that match.
    ''' </summary>
    Public Structure EditSRMovementTable
        Dim TxnNo As Integer
        Dim TxnType As String
        ''' <summary>
        ''' Number of the SR document the movement belongs to; GetSRMovement joins SR on this
        ''' column.
        ''' </summary>
        Dim TxnNoSR As Integer
        Dim SeqNo As Integer
        Dim SerialNo As String
        Dim BatchNo As String
        Dim LotNo As String
        Dim ProduceDate As Date
        Dim ExpiryDate As Date
        Dim Remark As String
        Dim SuppName As String
        Dim CustName As String
        Dim Packing As String
        Dim RefNo As String
        Dim OurPONo As String
        Dim CustPONo As String
        Dim OurDONo As String
        Dim VDONo As String
        Dim OurInvoiceNo As String
        Dim VInvoiceNo As String
        Dim UnitPrice As Double
        Dim UnitCurrency As String
        Dim SellingPrice As Double
        Dim SellingCurrency As String
        Dim WONo As String
        Dim CustInvoiceNo As String
        Dim OrderNo As String
        Dim ProdStage As String
        Dim WarrantyStart As Date
        Dim WarrantyEnd As Date
        Dim ReserveCol1 As String
        Dim ReserveCol2 As String
        Dim ReserveCol3 As String
        Dim ReserveCol4 As String
        Dim ReserveCol5 As String
        Dim ReserveCol6 As String
        Dim ReserveCol7 As Date
        Dim ReserveCol8 As Date
        Dim ReserveCol9 As Boolean
        Dim ReserveCol10 As Boolean
        Dim OutReserveCol1 As String
        Dim OutReserveCol2 As String
        Dim OutReserveCol3 As String
        Dim OutReserveCol4 As String
        Dim OutReserveCol5 As String
        Dim OutReserveCol6 As String
        Dim OutReserveCol7 As Date
        Dim OutReserveCol8 As Date
        Dim OutReserveCol9 As Boolean
        Dim OutReserveCol10 As Boolean
        Dim RowState As String
        Dim TxnTask As String
        Dim ItemDesc As String
        Dim itemSpec As String
        Dim item_group As String
        Dim item_category As String
        Dim in_qty As Double
        Dim out_qty As Double
        ''' <summary>
        ''' GetSRMovement reads both balances from the same column, UnAvailQty, so they start out
        ''' equal.
        ''' </summary>
        Dim stk_bal As Double
        Dim inv_bal As Double
        Dim item_epc As String
        Dim item_dimension As String
        Dim item_manufacturer As String
        Dim txn_task_code As String
    End Structure
#End Region
    ''' <summary>
    ''' Filter for GetStockEditTxn. A TxnNo or Status that is empty or only spaces adds no
    ''' condition, so the default object lists every AuditTrail entry of company 1.
    ''' </summary>
    Public Class SearchStockEditCriteria
        Public TxnNo As String = String.Empty
        Public Status As String = String.Empty
        Public CompanyID As Integer = 1
    End Class
#Region "Retrieve Methods"

    ''' <summary>
    ''' Returns table "Stock" with one row for each StockBatchCode row of company_id that has a
    ''' matching item, because items is an inner join. Groups and categories are left joined, so an
    ''' item without them still appears with Null codes. Columns the stock table does not have, such
    ''' as item description, status, reserve quantity, EPC, dimension, manufacturer and task, are
    ''' returned as '' so the result already carries them for editing.
    ''' </summary>
    Public Function GetStock(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal whereclause As String = "") As DataSet
        Try
            mySQLAdapter = New SqlClient.SqlDataAdapter
            dsData = New DataSet
            SB = New System.Text.StringBuilder

            SB.Append("SELECT TxnNo as StockTxnNo, TxnType as StockTxnType,SerialNo,BatchNo,LotNo,OrderNo,ProduceDate,ExpiryDate,")
            SB.Append("UnitPrice,UnitCurrency,SellingPrice,SellingCurrency,Remark,ourDONo as StockOurDONo,vDONo as StockvDONo,")
            SB.Append("ourPONo as StockOurPONo,custPONo as StockCustPONo,ourInvoiceNo as StockOurInvoiceNo,")
            SB.Append("vInvoiceNo as StockVInvoiceNo,WONo as StockWONo,Packing as StockPacking,SuppName as StockSuppName,CustName as StockCustName,RefNo as StockRefNo,CustInvoiceNo as StockCustInvoiceNo,ProdStage as StockProdStage,")
            SB.Append("WarrantyStart as StockWarrantyStart,WarrantyEnd as StockWarrantyEnd,UpdateDatetime as StockUpdateDatetime,")
            ' StockQty is read from reserveCol1 of StockBatchCode, not from a quantity column.
            SB.Append("UpdateUserID as StockUpdateUserID, StockBatchCode.reserveCol1 as StockQty,'' as StockItemDesc, '' as status")

            'Add SalesQuotation
            SB.Append(", '' as StockReserveQty")
            'end Add SalesQuotation

            'Add SalesQuotation
            SB.Append(", Items.itemSpec as ItemSpec")
            SB.Append(", itemGroups.itemGroupCode as ItemGroupCode")
            SB.Append(", itemCategory.itemCategoryCode as ItemCategoryCode")
            SB.Append(",'' as ItemEPC")
            SB.Append(",'' as ItemDimension")
            SB.Append(",'' as ItemManufacturer")
            'end Add SalesQuotation

            SB.Append(",'' as txntask, '' as txn_task_code ")
            SB.Append("FROM ")
            SB.Append("StockBatchCode inner join items on items.itemcode=StockBatchCode.itemcode ")
            'Add SalesQuotation
            SB.Append("left join ItemGroups on items.itemgroupid=itemGroups.itemGroupid ")
            SB.Append("left join itemCategory on items.itemcategoryid=itemCategory.itemCategoryid ")
            'end Add SalesQuotation
            SB.Append("WHERE StockBatchCode.CompanyID= ")
            ' company_id is appended as a number, giving for example "WHERE
            ' StockBatchCode.CompanyID= 3".
            SB.Append(company_id)
            ' whereclause must be a complete condition over the joined tables. It is trimmed and
            ' placed after AND, so " items.itemcode='X1' " gives "... CompanyID= 3 AND
            ' items.itemcode='X1'".
            If Not whereclause = "" Then
                SB.Append(" AND ")
                SB.Append(whereclause.Trim)
            End If

            dbconn.OpenDB()

            mySQLAdapter.SelectCommand = New SqlClient.SqlCommand
            mySQLAdapter.SelectCommand.Connection = dbconn.DBConnection
            mySQLAdapter.SelectCommand.CommandText = SB.ToString

            ' Fill creates table "Stock" in the new DataSet; when no row matches, the table has
            ' its columns and zero rows.
            mySQLAdapter.Fill(dsData, "Stock")
            mySQLAdapter.Dispose()

            dbconn.CloseDB()

            SB = Nothing
        Catch ex As Exception
            ' The error is only shown to the user; the caller still receives dsData, so apart from
            ' the message a failed query looks like an empty result.
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, System.Windows.Forms.MessageBoxButtons.OK, _
                            System.Windows.Forms.MessageBoxIcon.Error)
            mySQLAdapter.Dispose()
            dbconn.CloseDB()
            SB = Nothing
        End Try
        Return dsData
    End Function
    ''' <summary>
    ''' Returns table "SRMovment" with the movement rows of company_id. Every join here is inner, so
    ''' a row is kept only if its item has a group and a category and its SR document has a task
    ''' code. Rows with tempStock = 1 are left out, and so are rows where tempStock is Null, because
    ''' != does not yield true for Null in SQL.
    ''' </summary>
    Public Function GetSRMovement(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal whereclause As String = "") As DataSet
        Try
            mySQLAdapter = New SqlClient.SqlDataAdapter
            dsData = New DataSet
            SB = New System.Text.StringBuilder

            SB.Append("SELECT SRMovement.TxnNo ,SRMovement.txnType as SRMovementTxnType,SRMovement.TxnNoSR as SRMovementTxnNoSR ,SRMovement.SeqNo as SRMovementSeqNo,SRMovement.SerialNo as SRMovementSerialNo,")
            SB.Append("SRMovement.BatchNo as SRMovementBatchNo,SRMovement.LotNo as SRMovementLotNo ,SRMovement.ProduceDate as SRMovementProduceDate, SRMovement.ExpiryDate as SRMovementExpiryDate,")
            SB.Append("SRMovement.Remark as SRMovementRemark,SRMovement.SuppName as SRMovementSuppName ,SRMovement.CustName as SRMovementCustName,SRMovement.Packing as SRMovementPacking,SRMovement.RefNo as SRMovementRefNo,")
            SB.Append("SRMovement.ourPONo as SRMovementOurPONo ,SRMovement.custPONo as SRMovementCustPONo,SRMovement.ourDONo as SRMovementOurDONo,SRMovement.vDONo as SRMovementVDONo ,SRMovement.ourInvoiceNo as SRMovementOurInvoiceNo,")
            SB.Append("SRMovement.vInvoiceNo as SRMovementVInvoiceNo ,SRMovement.UnitPrice as SRMovementUnitPrice,SRMovement.UnitCurrency as SRMovementUnitCurrency,SRMovement.SellingPrice as SRMovementSellingPrice,")
            SB.Append("SRMovement.SellingCurrency as SRMovementSellingCurrency,SRMovement.WONo as SRMovementWONo,SRMovement.CustInvoiceNo as SRMovementCustInvoiceNo,")
            SB.Append("SRMovement.OrderNo as SRMovementOrderNo,SRMovement.ProdStage as SRMovementProdStage ,SRMovement.WarrantyStart as SRMovementWarrantyStart,")
            SB.Append("SRMovement.WarrantyEnd as SRMovementWarrantyEnd,SRMovement.reserveCol1 as SRMovementReserveCol1, SRMovement.reserveCol2 as SRMovementReserveCol2,")
            SB.Append("SRMovement.reserveCol3 as SRMovementReserveCol3, SRMovement.reserveCol4 as SRMovementReserveCol4, SRMovement.reserveCol5 as SRMovementReserveCol5, SRMovement.reserveCol6 as SRMovementReserveCol6,")
            SB.Append("SRMovement.reserveCol7 as SRMovementReserveCol7, SRMovement.reserveCol8 as SRMovementReserveCol8 ,SRMovement.reserveCol9 as SRMovementReserveCol9,")
            SB.Append("SRMovement.reserveCol10 as SRMovementReserveCol10 ,SRMovement.OutreserveCol1 as SRMovementOutReserveCol1, SRMovement.OutreserveCol2 as SRMovementOutReserveCol2,")
            SB.Append("SRMovement.OutreserveCol3 as SRMovementOutReserveCol3, SRMovement.OutreserveCol4 as SRMovementOutReserveCol4, SRMovement.OutreserveCol5 as SRMovementOutReserveCol5, ")
            SB.Append("SRMovement.OutreserveCol6 as SRMovementOutReserveCol6, SRMovement.OutreserveCol7 as SRMovementOutReserveCol7, SRMovement.OutreserveCol8 as SRMovementOutReserveCol8,")
            SB.Append("SRMovement.OutreserveCol9 as SRMovementOutReserveCol9, SRMovement.OutreserveCol10 as SRMovementOutReserveCol10 ,SRMovement.FormState as SRMovementRowState,")
            ' QtyIn and QtyOut appear twice, as SRMovementitemQtyIn/Out here and as
            ' SRMovementQtyIn/Out below; serialized comes from items without a prefix.
            SB.Append("txnTaskCode.txnTaskDescription as SRMovementTxnTask, items.itemDesc as SRMovementItemDesc,SRMovement.QtyIn as SRMovementitemQtyIn,SRMovement.QtyOut as SRMovementitemQtyOut,serialized,Items.itemCode as SRMovementItemCode,Items.itemSpec as SRMovementItemSpec, ")

            SB.Append("itemGroups.itemGroupCode as SRMovementItemGroupCode, itemCategory.itemCategoryCode as SRMovementItemCategoryCode, ")
            SB.Append("SRMovement.QtyOut as SRMovementQtyOut, SRMovement.QtyIn as SRMovementQtyIn, ")
            ' Both balance aliases read UnAvailQty.
            SB.Append("SRMovement.UnAvailQty as SRMovementStkBal, SRMovement.UnAvailQty as SRMovementInvBal, SRMovement.Remarks as SRMovementRemarks, ")
            SB.Append("'' as SRMovementitemEPC, '' as SRMovementitemDimension, '' as SRMovementitemManufacturer,txnTaskCode.txnTaskCode as SRMovementTxnTaskCode  ")


            SB.Append("FROM SRMovement INNER JOIN items on items.itemCode=SRMovement.itemCode ")
            SB.Append("inner join ItemGroups on items.itemgroupid=ItemGroups.itemGroupid ")
            SB.Append("inner join itemCategory on items.itemCategoryid=ItemCategory.itemCategoryid  ")
            SB.Append("inner join SR on SR.TxnNo=SRMovement.TxnNoSR ")
            SB.Append("INNER JOIN txnTaskCode ON SR.txnTaskCodeID = txnTaskCode.txnTaskCodeID ")
            SB.Append("WHERE SRMovement.tempStock != 1 AND SRMovement.CompanyID = ")
            SB.Append(company_id)
            ' Unlike GetStock, whereclause is appended here without trimming.
            If Not whereclause = "" Then
                SB.Append(" AND ")
                SB.Append(whereclause)
            End If

            dbconn.OpenDB()

            mySQLAdapter.SelectCommand = New SqlClient.SqlCommand
            mySQLAdapter.SelectCommand.Connection = dbconn.DBConnection
            mySQLAdapter.SelectCommand.CommandText = SB.ToString

            ' The table name is spelled "SRMovment", without the second e; code that reads the
            ' table by name must use this exact spelling.
            mySQLAdapter.Fill(dsData, "SRMovment")
            mySQLAdapter.Dispose()

            dbconn.CloseDB()

            SB = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, System.Windows.Forms.MessageBoxButtons.OK, _
                            System.Windows.Forms.MessageBoxIcon.Error)
            mySQLAdapter.Dispose()
            dbconn.CloseDB()
            SB = Nothing
        End Try
        Return dsData
    End Function
    ''' <summary>
    ''' Reads the AuditTrail entries of the criteria's company, narrowed by TxnNo and StatusID when
    ''' these are given. Those two values are sent as parameters, while CompanyID is written into
    ''' the text as a number.
    ''' </summary>
    Public Function GetStockEditTxn(ByRef dbconn As DBsetting, ByVal SearchStockEditCriteria As SearchStockEditCriteria) As DataSet
        Try
            mySQLAdapter = New SqlClient.SqlDataAdapter
            dsData = New DataSet
            SB = New System.Text.StringBuilder
            Dim whereclause As String = String.Empty
            ' The command is created before its text so that parameters can be added while the
            ' conditions are gathered; the CommandText set later keeps them.
            mySQLAdapter.SelectCommand = New SqlClient.SqlCommand
            ' Example: TxnNo " 15 " and an empty Status give whereclause " AND
            ' AuditTrail.TxnNo=@TxnNo" with @TxnNo = "15". Both values are passed as trimmed
            ' strings.
            If Not SearchStockEditCriteria.TxnNo.Trim = String.Empty Then
                whereclause += " AND AuditTrail.TxnNo=@TxnNo"
                mySQLAdapter.SelectCommand.Parameters.AddWithValue("@TxnNo", SearchStockEditCriteria.TxnNo.Trim)
            End If
            If Not SearchStockEditCriteria.Status.Trim = String.Empty Then
                whereclause += " AND AuditTrail.StatusID=@StatusID"
                mySQLAdapter.SelectCommand.Parameters.AddWithValue("@StatusID", SearchStockEditCriteria.Status.Trim)
            End If
            SB.Append("SELECT AuditTrail.TxnNo, AuditTrail.TxnDatetime, AuditTrail.CreatorUserID,AuditTrail.UpdateDatetime,")
            SB.Append("AuditTrail.UpdateUserID,AuditTrail.StatusID,AuditTrail.Remark,AuditTrail.CompanyID,")
            SB.Append("AuditTrail.reserveCol1, AuditTrail.reserveCol2, AuditTrail.reserveCol3, AuditTrail.reserveCol4, ")
            SB.Append("AuditTrail.reserveCol5, AuditTrail.reserveCol6,AuditTrail.reserveCol7, AuditTrail.reserveCol8, AuditTrail.reserveCol9, ")
            SB.Append("AuditTrail.reserveCol10,AuditTrail.reserveCol11,AuditTrail.reserveCol12, AuditTrail.reserveCol13, AuditTrail.reserveCol14, AuditTrail.reserveCol15 ")
            SB.Append("FROM AuditTrail ")
            SB.Append("WHERE AuditTrail.CompanyID= ")
            SB.Append(SearchStockEditCriteria.CompanyID)
            ' whereclause already begins with " AND ", so it goes straight after the company
            ' condition.
            If Not whereclause.Trim = String.Empty Then
                SB.Append(whereclause)
            End If

            dbconn.OpenDB()

            mySQLAdapter.SelectCommand.Connection = dbconn.DBConnection
            mySQLAdapter.SelectCommand.CommandText = SB.ToString

            mySQLAdapter.Fill(dsData, "StockEditAudit")
            mySQLAdapter.Dispose()

            dbconn.CloseDB()

            SB = Nothing
        Catch ex As SqlClient.SqlException
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, System.Windows.Forms.MessageBoxButtons.OK, _
                            System.Windows.Forms.MessageBoxIcon.Error)
            mySQLAdapter.Dispose()
            dbconn.CloseDB()
            SB = Nothing
        End Try
        Return dsData
    End Function
    ''' <summary>
    ''' Returns table "Stock" with a single row holding the earliest and the latest currentupdate of
    ''' the company's StockBatchCode rows. When the company has no rows, both values are Null; a
    ''' failure returns the DataSet without this table.
    ''' </summary>
    Public Function GetMinMaxStockDate(ByRef dbconn As DBsetting, ByVal company_id As Integer) As DataSet
        Try
            mySQLAdapter = New SqlClient.SqlDataAdapter
            dsData = New DataSet

            dbconn.OpenDB()

            mySQLAdapter.SelectCommand = New SqlClient.SqlCommand
            mySQLAdapter.SelectCommand.Connection = dbconn.DBConnection
            mySQLAdapter.SelectCommand.CommandText = _
               "SELECT Min(StockBatchCode.currentupdate) AS StockMinDate, Max(StockBatchCode.currentupdate) " & _
               "AS StockMaxDate FROM StockBatchCode WHERE StockBatchCode.CompanyID=" & company_id & ""

            mySQLAdapter.Fill(dsData, "Stock")
            mySQLAdapter.Dispose()

            dbconn.CloseDB()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, System.Windows.Forms.MessageBoxButtons.OK, _
                            System.Windows.Forms.MessageBoxIcon.Error)
            mySQLAdapter.Dispose()
            dbconn.CloseDB()
        End Try
        Return dsData
    End Function
    ''' <summary>
    ''' True when AuditTrail has at least one row with this TxnNo (trimmed) and CompanyID. False
    ''' both when there is none and after a failure, which is shown first, so False alone does not
    ''' tell these apart.
    ''' </summary>
    Public Function IsValidTxnNO(ByRef DbSet As DBsetting, ByVal Value As String, ByVal CompanyID As Integer) As Boolean
        Dim dr_AuditTable As SqlClient.SqlDataReader = Nothing
        Try
            'Search for the TxnNo in the AuditTrail table
            Dim SearchTxnNOInAuditTable As New SqlClient.SqlCommand
            DbSet.OpenDB()
            SearchTxnNOInAuditTable.CommandType = CommandType.Text
            SearchTxnNOInAuditTable.Connection = DbSet.DBConnection
            SearchTxnNOInAuditTable.CommandText = "SELECT * FROM AuditTrail WHERE TxnNo= @TxnNo AND  AuditTrail.CompanyID= @CompanyID"
            SearchTxnNOInAuditTable.Parameters.AddWithValue("@TxnNo", Value.Trim)
            SearchTxnNOInAuditTable.Parameters.AddWithValue("@CompanyID", CompanyID)
            dr_AuditTable = SearchTxnNOInAuditTable.ExecuteReader
            ' HasRows reports whether the result has any row regardless of the reader's position,
            ' so this Read does not change the outcome.
            dr_AuditTable.Read()

            If dr_AuditTable.HasRows Then
                dr_AuditTable.Close()
                SearchTxnNOInAuditTable.Dispose()
                DbSet.CloseDB()
                Return True
            Else
                dr_AuditTable.Close()
                SearchTxnNOInAuditTable.Dispose()
                DbSet.CloseDB()
                Return False
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, System.Windows.Forms.MessageBoxButtons.OK, _
                            System.Windows.Forms.MessageBoxIcon.Error)
            ' The reader is still Nothing if opening the connection or ExecuteReader failed.
            If dr_AuditTable IsNot Nothing Then dr_AuditTable.Close()
            DbSet.CloseDB()
            Return False
        End Try
    End Function
#End Region
End Class
