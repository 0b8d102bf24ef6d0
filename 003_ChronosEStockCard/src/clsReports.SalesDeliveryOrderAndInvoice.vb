' Builds the delivery-order and sales-invoice summary queries from SQL fragments held in
' clsReports_lang, fills one named table in the caller's DataSet and returns it. Each method first
' gives a clsCustomInfoOp a fragment through RestoreCustomLName and a comma-separated column list
' through ReserveColStr. That object then supplies an aliased column list for the select part and
' a plain list for the grouping part. The company id, optional row limit and optional filter are
' spliced between fixed fragments, so the order of the Append calls is the order of the SQL text.
' On failure g_ErrWithSQL is set, the message is shown and the DataSet is returned as it stands.
Imports System.Text
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class clsReports

#Region "Sales Delivery Order"
    Public Function GetSalesDOSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim objCustomInfoOp As New clsCustomInfoOp
        objCustomInfoOp.RestoreCustomLName(clsReports_lang.strSql_General_39)
        ' The header column list is reserved before any SQL is built, because the two column lists
        ' appended further down are drawn from this same object.
        objCustomInfoOp.ReserveColStr("A.SOHeadID,PfxDONum,DONo,Type,DocDate,STerms,DueDate,STypeID,Salesman,Remark,ShipRemark,HDisc1,HDisc,BCID" _
                             & ",Status,Extra,SICount,PPCount,DCount,UID,TimeStamp,PickListID,PickedDraft,PickList,PickDate,PickTime" _
                             & ",HQID,HQNo,Code,Name,Addr1,Addr2,Addr3,Addr4,AttentionTo,mPhone,Phone1,Phone2,Fax1,mEmail,Email" _
                             & ",SDOCode,SDOName,SDOMPhone,SDOPhone1,SDOPhone2,SDOEmail,SDOSalesMan,Creator")
        Dim constr As String = ""
        ' constr stays empty for -1. Otherwise it is strSql_OrderSummary_01 followed by the
        ' number, e.g. 100 is appended right after that fragment, and the result sits between
        ' strSql_General_40 and strSql_General_41.
        If Not intRowLimit = -1 Then constr = clsReports_lang.strSql_OrderSummary_01 & intRowLimit
        Try
            sqlda = New SqlDataAdapter
            strSQL = New StringBuilder
            strSQL.Append(clsReports_lang.strSql_General_40 & constr & clsReports_lang.strSql_General_41)
            strSQL.Append(clsReports_lang.strSql_Ivc_07)
            strSQL.Append(clsReports_lang.strSql_Join_07)
            strSQL.Append(clsReports_lang.strSql_Join_12)
            strSQL.Append(clsReports_lang.strSql_Join_08)
            strSQL.Append(clsReports_lang.strSql_Join_09)
            strSQL.Append(clsReports_lang.strSql_PickJoin_01)
            strSQL.Append(clsReports_lang.strSql_HQIvcJoin_01)
            strSQL.Append(clsReports_lang.strSql_HQIvcJoin_02)
            strSQL.Append(clsReports_lang.strSql_HQIvcJoin_03)
            strSQL.Append(clsReports_lang.strSql_SDOHJoin_01)
            strSQL.Append(clsReports_lang.strSql_SDOUJoin_01)
            strSQL.Append(clsReports_lang.strSql_SDOCJoin_01)
            strSQL.Append(clsReports_lang.strSql_SDOSum_01)
            strSQL.Append(clsReports_lang.strSql_SDOSum_02)
            strSQL.Append(clsReports_lang.strSql_SDOSum_03)
            strSQL.Append(clsReports_lang.strSql_SDOSum_04)
            strSQL.Append(clsReports_lang.strSql_SDOSum_05)
            strSQL.Append(clsReports_lang.strSql_SDOSum_06)
            strSQL.Append(clsReports_lang.strSql_SDOSum_07)
            strSQL.Append(clsReports_lang.strSql_SDOSum_08)
            strSQL.Append(clsReports_lang.strSql_SDOSum_09)
            strSQL.Append(clsReports_lang.strSql_SDOSum_10)
            strSQL.Append(clsReports_lang.strSql_SDOSum_11)
            ' The aliased custom column list, passed through RemoveLastChar, is placed between the
            ' fixed summary fragments; moving this Append moves those columns in the SQL text.
            strSQL.Append(objCustomInfoOp.RemoveLastChar(objCustomInfoOp.GetColStrBuilderAs()))
            strSQL.Append(clsReports_lang.strSql_SDOSum_12)
            strSQL.Append(clsReports_lang.strSql_SDOSum_13)
            strSQL.Append(clsReports_lang.strSql_SDOSum_14)
            strSQL.Append(clsReports_lang.strSql_SDOSum_15)
            strSQL.Append(clsReports_lang.strSql_SDOSum_16)
            strSQL.Append(clsReports_lang.strSql_SDOSum_17)
            ' company_id is concatenated between the two fragments, so it lands in the SQL text as
            ' a literal number.
            strSQL.Append(clsReports_lang.strSql_IvcJoin_01 & company_id & clsReports_lang.strSql_UserJoin_01)
            ' This method adds " and " itself, so strwhereclause must be a bare condition with no
            ' leading AND. The salesperson and item reports instead append their clause exactly as
            ' given.
            If Not strwhereclause.ToString = String.Empty Then strSQL.Append(" and " & strwhereclause)
            ' GetColStrBuilder supplies the plain column list for the grouping fragments, so
            ' columns reserved above take part in the grouping as well as the select list.
            strSQL.Append(clsReports_lang.strSql_IvcSumOrderBy_01 & objCustomInfoOp.GetColStrBuilder() & clsReports_lang.strSql_SIGroupBy_01)
            strSQL.Append(clsReports_lang.strSql_OrderSumGroupBy_01)
            strSQL.Append(clsReports_lang.strSql_OrderSumGroupBy_02)
            strSQL.Append(clsReports_lang.strSql_OrderSumGroupBy_03)
            strSQL.Append(clsReports_lang.strSql_SDOSum_18)
            dbconn.OpenDB()
            ' The command is created from the finished text on the connection just opened;
            ' CommandTimeout is in seconds.
            sqlda.SelectCommand = New SqlCommand(strSQL.ToString(), dbconn.DBConnection)
            sqlda.SelectCommand.CommandTimeout = queryTimeOut
            ' The table name comes from strTbl_General_01; the invoice method uses
            ' strTbl_General_02, so both results can sit in one DataSet.
            sqlda.Fill(ds, clsReports_lang.strTbl_General_01)
            sqlda.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            ' The error path disposes the adapter and closes the connection, as the success path
            ' does, and then falls through to return ds.
            g_ErrWithSQL = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sqlda.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try
        Return ds
    End Function
#End Region

#Region "Sales Invoice"
    ''' <summary>
    ''' Same pattern as GetSalesDOSummary, with invoice fragments and a longer reserved column list
    ''' that adds sales-order and delivery-order contact columns.
    ''' </summary>
    Public Function GetSalesInvoiceSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim objCustomInfoOp As New clsCustomInfoOp
        ' The fragments are offset by one against the DO method. strSql_General_40 is passed to
        ' RestoreCustomLName here, and strSql_General_41 and strSql_General_42 surround the row
        ' limit.
        objCustomInfoOp.RestoreCustomLName(clsReports_lang.strSql_General_40)
        objCustomInfoOp.ReserveColStr("A.SIHeadID,PfxINVNum,InvoiceNo,Type,Company,DocDate,STerms,DueDate,STypeID,Salesman,Remark,ShipRemark,IRemark" _
                             & ",SONo,DONo,HDisc1,HDisc,BCID" _
                             & ",Status,Extra,PPCount,DCount,IHInfo,UID,TimeStamp,PickListID,PickedDraft,PickList,PickDate,PickTime" _
                             & ",HQID,HQNo,Code,Name,Addr1,Addr2,Addr3,Addr4" _
                             & ",SOCode,SOName,SOMPhone,SOPhone1,SOPhone2,SOEmail,SOSalesMan" _
                             & ",SDOCode,SDOName,SDOMPhone,SDOPhone1,SDOPhone2,SDOEmail,SDOSalesMan,Creator")
        Dim constr As String = ""
        If Not intRowLimit = -1 Then constr = clsReports_lang.strSql_OrderSummary_01 & intRowLimit
        Try
            sqlda = New SqlDataAdapter
            strSQL = New StringBuilder
            strSQL.Append(clsReports_lang.strSql_General_41 & constr & clsReports_lang.strSql_General_42)
            strSQL.Append(clsReports_lang.strSql_Ivc_08)
            strSQL.Append(clsReports_lang.strSql_Join_05)
            strSQL.Append(clsReports_lang.strSql_Join_07)
            strSQL.Append(clsReports_lang.strSql_Join_12)
            strSQL.Append(clsReports_lang.strSql_PickJoin_01)
            strSQL.Append(clsReports_lang.strSql_HQIvcJoin_01)
            strSQL.Append(clsReports_lang.strSql_HQIvcJoin_02)
            strSQL.Append(clsReports_lang.strSql_HQIvcJoin_03)
            strSQL.Append(clsReports_lang.strSql_SOHJoin_01)
            strSQL.Append(clsReports_lang.strSql_SOUJoin_01)
            strSQL.Append(clsReports_lang.strSql_SOCJoin_01)
            strSQL.Append(clsReports_lang.strSql_SDOHJoin_01)
            strSQL.Append(clsReports_lang.strSql_SDOUJoin_01)
            strSQL.Append(clsReports_lang.strSql_SDOCJoin_01)
            strSQL.Append(clsReports_lang.strSql_SISum_01)
            strSQL.Append(clsReports_lang.strSql_SISum_02)
            strSQL.Append(clsReports_lang.strSql_SISum_03)
            strSQL.Append(clsReports_lang.strSql_SISum_04)
            strSQL.Append(clsReports_lang.strSql_SISum_05)
            strSQL.Append(clsReports_lang.strSql_SISum_06)
            strSQL.Append(clsReports_lang.strSql_SISum_07)
            strSQL.Append(objCustomInfoOp.RemoveLastChar(objCustomInfoOp.GetColStrBuilderAs()))
            strSQL.Append(clsReports_lang.strSql_SISum_08)
            strSQL.Append(clsReports_lang.strSql_SISum_09)
            strSQL.Append(clsReports_lang.strSql_SISum_10)
            strSQL.Append(clsReports_lang.strSql_SISum_11)
            strSQL.Append(clsReports_lang.strSql_SISum_12)
            strSQL.Append(clsReports_lang.strSql_SISum_13)
            strSQL.Append(clsReports_lang.strSql_IvcJoin_01 & company_id & clsReports_lang.strSql_UserJoin_01)
            ' As in the DO method, " and " is prepended here, so the caller passes the condition
            ' alone.
            If Not strwhereclause.ToString = String.Empty Then strSQL.Append(" and " & strwhereclause)
            strSQL.Append(clsReports_lang.strSql_IvcSumOrderBy_01 & objCustomInfoOp.GetColStrBuilder() & clsReports_lang.strSql_SIGroupBy_01)
            strSQL.Append(clsReports_lang.strSql_IvcSumOrderBy_02)
            strSQL.Append(clsReports_lang.strSql_IvcSumOrderBy_03)
            strSQL.Append(clsReports_lang.strSql_AgingGroupBy_03)
            dbconn.OpenDB()
            sqlda.SelectCommand = New SqlCommand(strSQL.ToString(), dbconn.DBConnection)
            sqlda.SelectCommand.CommandTimeout = queryTimeOut
            sqlda.Fill(ds, clsReports_lang.strTbl_General_02)
            sqlda.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            g_ErrWithSQL = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sqlda.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        Finally
            ' Finally releases objCustomInfoOp on both the success and the failure path.
            objCustomInfoOp = Nothing
        End Try
        Return ds
    End Function
#End Region


End Class
