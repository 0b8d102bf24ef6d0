' Shared helpers on the partial Common class, in two groups: scalar row counts for three tables,
' and the company header written onto printed business documents. Each count method opens the
' connection held by f.clsDB, runs one text command, reads column 0 of the first row as Int32,
' then closes the reader, disposes the command and closes the connection, in that order.
' ShowCompanyInfoOnReport first builds the address with GetCompanyAddressForReport, then writes
' name, phone, fax and that address into labels on the matching report type. Both read only row 0
' of table 0 of the data set they are given.
Imports System.Data.SqlClient
Imports Chronos.XtraReports
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Partial Public Class Common
#Region "Tar 1020 - Site Activation"
#Region "Site Activation Process - (Used by Available Site)"
#Region "Common"
    ''' <summary>
    ''' Members take the default values 0 to 4 in declared order, so All is 4; reordering or
    ''' inserting members changes any number stored or compared elsewhere. Group is written in
    ''' brackets, the escaped-identifier form, so it can be used as a member name.
    ''' </summary>
    Public Enum UserManagerTable
        User
        [Group]
        UserGroupRelation
        GroupPrivileges
        All
    End Enum
#End Region
#End Region
#End Region

#Region "Common Label Scheme Setting "
    ''' <summary>
    ''' Default underlying values are INONly = 0, OUTONly = 1 and Both = 2, so the same ordering
    ''' caution applies.
    ''' </summary>
    Public Enum LabelSettingSet
        INONly
        OUTONly
        Both
    End Enum

#End Region

#Region "Supplier Count"
    ''' <summary>
    ''' Counts suppliers for one company, 1 when no argument is given, using count(Description), so
    ''' rows with a null Description are not counted. The active column must match one of the listed
    ''' values. CompanyID is an Integer, so concatenating it can only add digits and an optional
    ''' minus sign to the SQL.
    ''' </summary>
    Public Shared Function GetSupplierCount(Optional ByVal CompanyID As Integer = 1) As Integer
        Dim strSql As String = "select count(Description) from tableSupplier where companyIDRpt=" & CompanyID & " and active in (null,'',1,'True','true')"
        Dim sqlComm As New SqlCommand
        Dim sqlReader As SqlDataReader
        Dim iCount As Integer

        f.clsDB.OpenDB()
        sqlComm.Connection = f.clsDB.DBConnection
        sqlComm.CommandType = CommandType.Text
        sqlComm.CommandText = strSql
        sqlReader = sqlComm.ExecuteReader
        ' A COUNT query always returns exactly one row, so Read is not checked. SQL Server's COUNT
        ' yields int, which is why GetInt32 works here.
        sqlReader.Read()
        iCount = sqlReader.GetInt32(0)
        sqlReader.Close()

        sqlComm.Dispose()
        f.clsDB.CloseDB()

        Return iCount
    End Function
#End Region

#Region "Count for SR Movement"
    ''' <summary>
    ''' CompanyID of -1, the default, means no company filter. With 5 the text ends "... is not null
    ''' and CompanyIDRpt =5". Only rows with a TransactionID are counted.
    ''' </summary>
    Public Shared Function GetTxnCountFromSrMovement(Optional ByVal CompanyID As Integer = -1) As Integer
        ' IIf returns Object, hence the ToString before concatenation. Both branches are
        ' evaluated, which is harmless here because both are plain strings.
        Dim strSql As String = "select Count(*) from tableSRMovement where TransactionID is not null " + IIf(CompanyID <> -1, " and CompanyIDRpt =" & CompanyID, "").ToString
        Dim sqlComm As New SqlCommand
        Dim sqlReader As SqlDataReader
        Dim iCount As Integer

        f.clsDB.OpenDB()
        sqlComm.Connection = f.clsDB.DBConnection
        sqlComm.CommandType = CommandType.Text
        sqlComm.CommandText = strSql
        sqlReader = sqlComm.ExecuteReader
        sqlReader.Read()
        iCount = sqlReader.GetInt32(0)
        sqlReader.Close()

        sqlComm.Dispose()
        f.clsDB.CloseDB()

        Return iCount
    End Function
#End Region

#Region "tableInventoryImport - Record count "
    ''' <summary>
    ''' Counts every row in tableInventoryImport with no filter. The initial 0 is always overwritten
    ''' by the query result.
    ''' </summary>
    Public Shared Function GetInventoryImportCount() As Integer
        Dim strSql As String = "select count(*) from tableInventoryImport"
        Dim sqlComm As New SqlCommand
        Dim sqlReader As SqlDataReader
        Dim iCount As Integer = 0

        f.clsDB.OpenDB()
        sqlComm.Connection = f.clsDB.DBConnection
        sqlComm.CommandType = CommandType.Text
        sqlComm.CommandText = strSql
        sqlReader = sqlComm.ExecuteReader
        sqlReader.Read()
        iCount = sqlReader.GetInt32(0)
        sqlReader.Close()

        sqlComm.Dispose()
        f.clsDB.CloseDB()

        Return iCount
    End Function
#End Region

#Region "Company Address"
    ''' <summary>
    ''' Joins the non-empty address parts of row 0 in a fixed order: Address, Address2, Address3,
    ''' Address4, Postal, City, State, Region. Parts are separated by a bare comma with no space.
    ''' For example, Address "1 Main St", an empty Address2 to Address4, Postal "12345" and City
    ''' "Springfield" give "1 Main St,12345,Springfield". Table 0 must have at least one row and all
    ''' eight columns, or indexing throws. DBNull.ToString gives an empty string, so null parts are
    ''' skipped like empty ones. ds is ByRef but never reassigned.
    ''' </summary>
    Public Shared Function GetCompanyAddressForReport(ByRef ds As DataSet) As String
        Dim stCompanyAddress As String = ""
        Dim dt As DataTable
        dt = ds.Tables(0)

        If dt.Rows(0)("Address").ToString <> String.Empty Then stCompanyAddress = stCompanyAddress & dt.Rows(0)("Address").ToString
        If dt.Rows(0)("Address2").ToString <> String.Empty Then
            ' The comma is added only when something non-blank has already been collected, tested
            ' with Trim. A whitespace-only Address such as "  " is still appended, because it is
            ' not empty. That leaves a blank result, so Address2 "Unit 2" then follows with no
            ' comma, giving "  Unit 2". The same pattern repeats for each later part.
            If stCompanyAddress.Trim <> String.Empty Then stCompanyAddress = stCompanyAddress & "," & dt.Rows(0)("Address2").ToString Else stCompanyAddress = stCompanyAddress & dt.Rows(0)("Address2").ToString
        End If
        If dt.Rows(0)("Address3").ToString <> String.Empty Then
            If stCompanyAddress.Trim <> String.Empty Then stCompanyAddress = stCompanyAddress & "," & dt.Rows(0)("Address3").ToString Else stCompanyAddress = stCompanyAddress & dt.Rows(0)("Address3").ToString
        End If
        If dt.Rows(0)("Address4").ToString <> String.Empty Then
            If stCompanyAddress.Trim <> String.Empty Then stCompanyAddress = stCompanyAddress & "," & dt.Rows(0)("Address4").ToString Else stCompanyAddress = stCompanyAddress & dt.Rows(0)("Address4").ToString
        End If
        If dt.Rows(0)("Postal").ToString <> String.Empty Then
            If stCompanyAddress.Trim <> String.Empty Then stCompanyAddress = stCompanyAddress & "," & dt.Rows(0)("Postal").ToString Else stCompanyAddress = stCompanyAddress & dt.Rows(0)("Postal").ToString
        End If
        If dt.Rows(0)("City").ToString <> String.Empty Then
            If stCompanyAddress.Trim <> String.Empty Then stCompanyAddress = stCompanyAddress & "," & dt.Rows(0)("City").ToString Else stCompanyAddress = stCompanyAddress & dt.Rows(0)("City").ToString
        End If
        If dt.Rows(0)("State").ToString <> String.Empty Then
            If stCompanyAddress.Trim <> String.Empty Then stCompanyAddress = stCompanyAddress & "," & dt.Rows(0)("State").ToString Else stCompanyAddress = stCompanyAddress & dt.Rows(0)("State").ToString
        End If
        If dt.Rows(0)("Region").ToString <> String.Empty Then
            If stCompanyAddress.Trim <> String.Empty Then stCompanyAddress = stCompanyAddress & "," & dt.Rows(0)("Region").ToString Else stCompanyAddress = stCompanyAddress & dt.Rows(0)("Region").ToString
        End If
        ' Only clears the local reference; the table remains in the data set.
        dt = Nothing
        Return stCompanyAddress

    End Function
    ''' <summary>
    ''' Fills the header labels on any of the 15 listed report types. The first TypeOf test that
    ''' matches wins. The address is built before the type tests, so a data set without row 0 throws
    ''' even for a report type that matches no branch. A report matching no branch is left
    ''' unchanged. Every branch reads CompanyName, Telephone and Fax from row 0 of table 0.
    ''' </summary>
    Public Shared Sub ShowCompanyInfoOnReport(ByVal m_report As DevExpress.XtraReports.UI.XtraReport, ByRef m_dsReport As DataSet)
        Dim stCompanyAddress As String = GetCompanyAddressForReport(m_dsReport)

        ' TypeOf also matches derived classes, so a report subclassed from a listed type takes
        ' that type's branch. Branch order would matter only if listed types derived from one
        ' another.
        If TypeOf m_report Is XtraRptSalesQuotation Then
            CType(m_report, XtraRptSalesQuotation).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptSalesQuotation).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptSalesQuotation).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptSalesQuotation).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptSalesOrder Then
            CType(m_report, XtraRptSalesOrder).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptSalesOrder).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptSalesOrder).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptSalesOrder).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptSalesPicking Then
            CType(m_report, XtraRptSalesPicking).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptSalesPicking).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptSalesPicking).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptSalesPicking).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptSalesPackingList Then
            CType(m_report, XtraRptSalesPackingList).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptSalesPackingList).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptSalesPackingList).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptSalesPackingList).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptDeliveryOrder Then
            CType(m_report, XtraRptDeliveryOrder).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptDeliveryOrder).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptDeliveryOrder).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptDeliveryOrder).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptSalesReturn Then
            CType(m_report, XtraRptSalesReturn).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptSalesReturn).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptSalesReturn).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptSalesReturn).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptPurchaseOrder Then
            CType(m_report, XtraRptPurchaseOrder).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptPurchaseOrder).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptPurchaseOrder).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptPurchaseOrder).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptGoodsReceiving Then
            CType(m_report, XtraRptGoodsReceiving).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptGoodsReceiving).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptGoodsReceiving).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptGoodsReceiving).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptGoodsReturn Then
            CType(m_report, XtraRptGoodsReturn).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptGoodsReturn).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptGoodsReturn).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptGoodsReturn).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptShipList Then
            CType(m_report, XtraRptShipList).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptShipList).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptShipList).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptShipList).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptInvoiceNo Then
            CType(m_report, XtraRptInvoiceNo).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptInvoiceNo).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptInvoiceNo).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptInvoiceNo).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptCashSalesOrder Then
            CType(m_report, XtraRptCashSalesOrder).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptCashSalesOrder).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptCashSalesOrder).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptCashSalesOrder).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptPurchaseBill Then
            CType(m_report, XtraRptPurchaseBill).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptPurchaseBill).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptPurchaseBill).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptPurchaseBill).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptPurchasePayment Then
            CType(m_report, XtraRptPurchasePayment).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptPurchasePayment).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptPurchasePayment).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptPurchasePayment).XrLabelCompanyAddress.Text = stCompanyAddress
        ElseIf TypeOf m_report Is XtraRptSalesReceivePay Then
            CType(m_report, XtraRptSalesReceivePay).XrLabelCompanyName.Text = m_dsReport.Tables(0).Rows(0)("CompanyName").ToString
            CType(m_report, XtraRptSalesReceivePay).XrLabelCompanyTel.Text = m_dsReport.Tables(0).Rows(0)("Telephone").ToString
            CType(m_report, XtraRptSalesReceivePay).XrLabelCompanyFax.Text = m_dsReport.Tables(0).Rows(0)("Fax").ToString
            CType(m_report, XtraRptSalesReceivePay).XrLabelCompanyAddress.Text = stCompanyAddress


        End If
    End Sub


#End Region


End Class
