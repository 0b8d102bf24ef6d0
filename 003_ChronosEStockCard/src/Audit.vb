' Writes one audit-trail row into the AuditTrailMain table through the connection held by a
' DBsetting. Callers pick a module from the enum and pass a transaction number, revision, user and
' description. The function returns whether exactly one row was inserted.
Imports Chronos.EStockCard.CPMODule
Imports System.Data.SqlClient

Public Class Audit
    ''' <summary>
    ''' The member name, not its numeric value, is stored as ModuleName, so renaming a member
    ''' changes what gets recorded.
    ''' </summary>
    Public Enum auditmodule
        salesorder
        salespicking
        salespacking
        salesinvoice
        salesshipping
        salesdelivery
        salespayment
        salesreturn
        purchaseorder
        goodsreceiving
        purchasebill
        purchasepayment
        goodsreturn
        OperationSetting
        stocktransfer
        lock
        unlock
        itemmaster
        uom
        packing
        itemgroup
        itemcategory
        cyclecount
        supplier
        customer
        location
        currencyconvert
        labeldesign
        stockedit
        sellprice
        purchaseprice
        usermanager
        documentdesign
        paymentterm
        shippingmethod
        shippingterm
        taxscheme
        costcenter
        organizationsetting
        alerteventsetting
        alertsystemsetting
    End Enum
    Public Shared Function SaveAuditTrail(ByVal dbset As DBsetting, ByVal ModuleName As auditmodule, _
                                          ByVal TxnNo As String, ByVal RevTxnNo As Integer, _
                                          ByVal ModUser As String, ByVal EditDesc As String) As Boolean
        Dim success As Boolean = True
        Try
            dbset.OpenDB()
            Dim cmd As New SqlCommand
            cmd.Connection = dbset.DBConnection
            ' Parameters are bound by name, so the Add calls below need not follow the column
            ' order.
            cmd.CommandText = "INSERT INTO AuditTrailMain (ModuleName, TxnNo, RevTxnNo, ModUser, ModDate,Description)" & _
                              " VALUES(@ModuleName, @TxnNo, @RevTxnNo, @ModUser, @ModDate, @Desc); "
            cmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = TxnNo
            cmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = RevTxnNo
            cmd.Parameters.Add("@ModuleName", SqlDbType.NVarChar).Value = ModuleName.ToString
            cmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = ModUser
            ' The timestamp comes from this machine's local clock at call time.
            cmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = Now
            cmd.Parameters.Add("@Desc", SqlDbType.NVarChar).Value = EditDesc
            Dim retVal As Integer = cmd.ExecuteNonQuery()
            ' A single-row VALUES insert reports one affected row, and any other count is returned
            ' as failure.
            If retVal = 1 Then
                success = True
            Else
                success = False
            End If
        Catch ex As SqlException
            success = False
            MsgBox(ex.Message)
        End Try
        Return success
    End Function
End Class
