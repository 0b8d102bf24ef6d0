' Shared lookups that each run one or two SQL text commands on the connection held by a DBsetting
' and return the rows. Most return a DataSet filled by a SqlDataAdapter; LookupDefaultDoc and
' LookupReportID instead read one value from the first row through a SqlDataReader. Eighteen
' methods call DbSet.OpenDB before the query and DbSet.CloseDB after it, while LookupSupplierBasic
' and the Integer overload of LookupSupplier leave the connection handling to Fill. Caller values
' such as company, supplier code, document name or row limit are joined into the command text by
' string concatenation, some text values going through Replace or SQLString first. No method keeps
' state between calls, and the DBsetting's connection is the only thing they share.
Imports System.Data.SqlClient

Partial Public Class Common

#Region "Report Variable"

    ''' <summary>
    ''' Email Lookup
    ''' </summary>
    Public Shared Function LookupEmail(ByRef DbSet As DBsetting, ByRef CompanyID As String) As DataSet

        ' Each call builds a new DataSet, so callers never share result tables between lookups.
        Dim dsEmail As New DataSet
        Dim daEmail As New SqlClient.SqlDataAdapter

        ' OpenDB is called before Fill and CloseDB after it, so the DBsetting's connection is
        ' handled around this single query.
        DbSet.OpenDB()

        daEmail.SelectCommand = New SqlClient.SqlCommand
        daEmail.SelectCommand.Connection = DbSet.DBConnection
        daEmail.SelectCommand.CommandType = CommandType.Text
        ' CompanyID is a String here and is concatenated into the command text as it stands, with
        ' no quote doubling; it is passed ByRef but only read.
        daEmail.SelectCommand.CommandText = "" + CompanyID + ")" & vbCrLf
        daEmail.Fill(dsEmail, "email")
        'Should be clear
        daEmail.Dispose()
        ' If Fill throws, the exception leaves the method before Dispose and CloseDB run, since
        ' there is no Try/Finally around the query.
        DbSet.CloseDB()

        Return dsEmail

    End Function

    ''' <summary>
    ''' Same open, fill, close sequence as LookupEmail, again with the String CompanyID joined into
    ''' the text without escaping.
    ''' </summary>
    Public Shared Function LookupReportName(ByRef DbSet As DBsetting, ByRef CompanyID As String, ByVal UserID As String) As DataSet

        Dim dsReportList As New DataSet
        Dim daReportList As New SqlClient.SqlDataAdapter

        DbSet.OpenDB()

        daReportList.SelectCommand = New SqlClient.SqlCommand
        daReportList.SelectCommand.Connection = DbSet.DBConnection
        daReportList.SelectCommand.CommandType = CommandType.Text
        daReportList.SelectCommand.CommandText = "" & CompanyID + ""
        daReportList.Fill(dsReportList, "")
        'Should be clear
        daReportList.Dispose()
        DbSet.CloseDB()

        Return dsReportList

    End Function

#End Region

#Region "New AR Report"
    ''' <summary>
    ''' The same CompanyID value is spliced in at two places in the command text, e.g. 7 appears
    ''' twice.
    ''' </summary>
    Public Shared Function LookupReport(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ByRef UserID As String) As DataSet
        Dim dsReportList As New DataSet
        Dim daReportList As New SqlClient.SqlDataAdapter

        DbSet.OpenDB()

        daReportList.SelectCommand = New SqlClient.SqlCommand
        daReportList.SelectCommand.Connection = DbSet.DBConnection
        daReportList.SelectCommand.CommandType = CommandType.Text
        daReportList.SelectCommand.CommandText = "" & CompanyID & "" & CompanyID & ""
        daReportList.Fill(dsReportList, "")

        daReportList.Dispose()
        DbSet.CloseDB()

        Return dsReportList
    End Function

    ''' <summary>
    ''' Same open, fill, close sequence as LookupReport, with CompanyID inserted once.
    ''' </summary>
    Public Shared Function LookupReportRelation(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ByRef UserID As String) As DataSet
        Dim dsReportRelationList As New DataSet
        Dim daReportRelationList As New SqlClient.SqlDataAdapter

        DbSet.OpenDB()

        daReportRelationList.SelectCommand = New SqlClient.SqlCommand
        daReportRelationList.SelectCommand.Connection = DbSet.DBConnection
        daReportRelationList.SelectCommand.CommandType = CommandType.Text
        daReportRelationList.SelectCommand.CommandText = "" & CompanyID & ""
        daReportRelationList.Fill(dsReportRelationList, "")

        'Should be clear
        daReportRelationList.Dispose()
        DbSet.CloseDB()

        Return dsReportRelationList
    End Function

    Public Shared Function GetRemovedDocumentBackToGridList(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ByRef UserID As String, ByVal DocName As String) As DataSet
        Dim dsDoc As New DataSet
        Dim daDoc As New SqlClient.SqlDataAdapter

        DbSet.OpenDB()

        daDoc.SelectCommand = New SqlClient.SqlCommand
        daDoc.SelectCommand.Connection = DbSet.DBConnection
        daDoc.SelectCommand.CommandType = CommandType.Text
        ' Replace doubles every single quote, so a name like Dept's List becomes Dept''s List
        ' inside a quoted SQL literal; the Integer CompanyID needs no escaping.
        daDoc.SelectCommand.CommandText = "" & Replace(DocName, "'", "''") & "" & CompanyID & ""
        daDoc.Fill(dsDoc, "")

        'Should be clear
        dsDoc.Dispose()
        daDoc.Dispose()
        DbSet.CloseDB()

        Return dsDoc
    End Function

    ''' <summary>
    ''' Returns a single string from the first column of the first row, or String.Empty when there
    ''' is nothing to read.
    ''' </summary>
    Public Shared Function LookupDefaultDoc(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ByRef UserID As String, ByVal docType As Integer) As String
        Dim drTmp As SqlDataReader, dcTmp As SqlCommand
        Dim DocNo As String = String.Empty
        Dim strSQL As String

        dcTmp = New SqlClient.SqlCommand

        ' docType is turned into text with CStr, e.g. 3 gives "3"; the command text is built
        ' before the connection is opened.
        strSQL = "" & CStr(docType) & "" & CompanyID & ""
        DbSet.OpenDB()
        dcTmp.Connection = DbSet.DBConnection
        dcTmp.CommandType = CommandType.Text
        dcTmp.CommandText = strSQL
        ' ExecuteReader needs an open connection, which is why OpenDB comes before it.
        drTmp = dcTmp.ExecuteReader

        ' Only the first row is read and any further rows are ignored; with no row HasRows is
        ' False and DocNo keeps String.Empty.
        drTmp.Read()
        If drTmp.HasRows Then
            ' A NULL first column also leaves String.Empty; GetString throws if the column is not
            ' a string type.
            If Not drTmp.IsDBNull(0) Then
                DocNo = drTmp.GetString(0)
            End If
        End If
        ' The reader is closed before CloseDB so the connection is not closed under an open
        ' reader; the command is disposed last.
        drTmp.Close()
        DbSet.CloseDB()

        dcTmp.Dispose()

        Return DocNo
    End Function

    Public Shared Function LookupReportID(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ByRef UserID As String, ByVal name As String) As Int64
        Dim drTmp As SqlDataReader, dcTmp As New SqlClient.SqlCommand, reportID As Int64
        Dim strSQL As String

        strSQL = "" & Replace(name, "'", "''") & "" & CompanyID & ""
        DbSet.OpenDB()
        dcTmp.Connection = DbSet.DBConnection
        dcTmp.CommandType = CommandType.Text
        dcTmp.CommandText = strSQL
        drTmp = dcTmp.ExecuteReader

        ' Same single-row read as LookupDefaultDoc; with no row or a NULL first column reportID
        ' keeps its default of 0, so 0 stands for both cases.
        drTmp.Read()
        If drTmp.HasRows Then
            If Not drTmp.IsDBNull(0) Then
                ' GetInt64 does no conversion and throws if the column is not a 64-bit integer
                ' type.
                reportID = drTmp.GetInt64(0)
            End If
        End If
        drTmp.Close()
        DbSet.CloseDB()

        dcTmp.Dispose()

        Return reportID
    End Function

#End Region

#Region "Supplier's related detail"

    Public Shared Function LookupSupplierBasic(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter
        Dim strRowLimit As String = ""

        ' There is no OpenDB/CloseDB pair here: Fill opens DBSet.DBConnection itself when it is
        ' closed and closes it afterwards, and leaves it open if the caller already opened it.
        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        ' Only a value other than the default -1 is turned into text and joined into the command,
        ' e.g. 100 gives "100"; 0 or other negatives are still inserted as they are.
        If intRowLimit <> -1 Then
            strRowLimit = "" & intRowLimit
        End If

        DaTmp.SelectCommand.CommandText = "" & strRowLimit & "" & CompanyID & ""
        DaTmp.Fill(DsTmp, "")
        'Should be clear
        DaTmp.Dispose()


        Return DsTmp
    End Function

    Public Shared Function LookupSupplier(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet

        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter

        ' Like LookupSupplierBasic, the connection state is left to Fill rather than to OpenDB and
        ' CloseDB.
        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text
        ' OnlyVoidRecord chooses which of two command texts runs; both take only CompanyID and
        ' fill the same new DataSet.
        If Not OnlyVoidRecord Then
            DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
            DaTmp.Fill(DsTmp, "")
        Else
            DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
            DaTmp.Fill(DsTmp, "")
        End If

        'Should be clear
        DaTmp.Dispose()

        Return DsTmp
    End Function
    ''' <summary>
    ''' Same open, fill, close sequence as the other lookups, using only CompanyID.
    ''' </summary>
    Public Shared Function LookupSupplierSchema(ByRef DBSet As DBsetting, ByRef CompanyID As Integer) As DataSet
        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter

        DBSet.OpenDB()

        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
        DaTmp.Fill(DsTmp, "")
        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp
    End Function

    Public Shared Function LookupSupplierDetail(ByRef DBSet As DBsetting, ByVal SupplierID As Integer) As DataSet

        Dim dsSupplierDetail As New DataSet
        Dim daSupplierDetail As New SqlDataAdapter

        DBSet.OpenDB()

        daSupplierDetail.SelectCommand = New SqlCommand
        daSupplierDetail.SelectCommand.Connection = DBSet.DBConnection
        daSupplierDetail.SelectCommand.CommandType = CommandType.Text

        ' Two queries run through the same adapter on one open connection, with CommandText
        ' swapped between them, so the returned DataSet holds the results of both Fill calls for
        ' the one SupplierID.
        daSupplierDetail.SelectCommand.CommandText = "" & SupplierID & ""
        daSupplierDetail.Fill(dsSupplierDetail, "")

        ' Reassigning CommandText reuses the SelectCommand already bound to the connection, so no
        ' new command or connection setup is needed for the second Fill.
        daSupplierDetail.SelectCommand.CommandText = "" & SupplierID & ""
        daSupplierDetail.Fill(dsSupplierDetail, "")

        'Should be clear
        daSupplierDetail.Dispose()
        DBSet.CloseDB()

        Return dsSupplierDetail
    End Function

    ''' <summary>
    ''' Overload picked when a supplier code is passed; CompanyID is a String here and is joined in
    ''' as it stands, while Supplier_Code goes through SQLString first.
    ''' </summary>
    Public Shared Function LookupSupplier(ByRef DBSet As DBsetting, ByRef CompanyID As String, ByVal Supplier_Code As String) As DataSet
        Dim dsSupp As New DataSet
        Dim daSupp As New SqlDataAdapter

        DBSet.OpenDB()
        daSupp.SelectCommand = New SqlCommand
        daSupp.SelectCommand.Connection = DBSet.DBConnection
        daSupp.SelectCommand.CommandType = CommandType.Text
        daSupp.SelectCommand.CommandText = "" & CompanyID & "" & SQLString(Supplier_Code) & ""

        daSupp.Fill(dsSupp, "")

        daSupp.Dispose()
        DBSet.CloseDB()

        Return dsSupp
    End Function

#End Region

#Region "Profitability Dashboard Lookup Detail"

    ''' <summary>
    ''' Same row-limit handling as LookupSupplierBasic, but the query is bracketed by OpenDB and
    ''' CloseDB.
    ''' </summary>
    Public Shared Function LookupCustomerBasic(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter
        Dim strRowLimit As String = ""
        DBSet.OpenDB()

        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        ' With the default -1 strRowLimit keeps its initial value; any other value, e.g. 25, is
        ' inserted as "25".
        If intRowLimit <> -1 Then
            strRowLimit = "" & intRowLimit
        End If

        DaTmp.SelectCommand.CommandText = "" & strRowLimit & "" & CompanyID & ""
        DaTmp.Fill(DsTmp, "")
        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp
    End Function

    ''' <summary>
    ''' Same structure as LookupCustomerBasic: optional row limit first, then CompanyID, between
    ''' OpenDB and CloseDB.
    ''' </summary>
    Public Shared Function LookupProfitabilityCustomer(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter
        Dim strRowLimit As String = ""
        DBSet.OpenDB()

        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        If intRowLimit <> -1 Then
            strRowLimit = "" & intRowLimit
        End If

        DaTmp.SelectCommand.CommandText = "" & strRowLimit & "" & CompanyID & ""
        DaTmp.Fill(DsTmp, "")
        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp
    End Function
#End Region

#Region "CYCLE CYCLE"

    ''' <summary>
    ''' Same optional row-limit and CompanyID pattern as LookupProfitabilityCustomer.
    ''' </summary>
    Public Shared Function LookupCycleCountTxnNo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter
        Dim strRowLimit As String = ""
        DBSet.OpenDB()

        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        If intRowLimit <> -1 Then
            strRowLimit = "" & intRowLimit
        End If

        DaTmp.SelectCommand.CommandText = "" & strRowLimit & "" & CompanyID & ""
        DaTmp.Fill(DsTmp, "")
        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp
    End Function

#End Region

#Region "AREA INFO"
    ''' <summary>
    ''' Optional row limit handled as in the other lookups; the command text here takes only
    ''' strRowLimit.
    ''' </summary>
    Public Shared Function LookupAreaInfo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter
        Dim strRowLimit As String = ""

        DBSet.OpenDB()

        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        If intRowLimit <> -1 Then
            strRowLimit = "" & intRowLimit
        End If

        DaTmp.SelectCommand.CommandText = "" & strRowLimit & ""
        DaTmp.Fill(DsTmp, "")
        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp
    End Function
#End Region

#Region "Customer's related detail"
    ''' <summary>
    ''' Same open, fill, close sequence as LookupSupplierSchema.
    ''' </summary>
    Public Shared Function LookupCustomerSchema(ByRef DBSet As DBsetting, ByRef CompanyID As Integer) As DataSet
        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter

        DBSet.OpenDB()

        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
        DaTmp.Fill(DsTmp, "")
        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp
    End Function
#End Region

#Region "Cost Center's related detail"

    ''' <summary>
    ''' OnlyVoidRecord chooses between two CompanyID-based command texts, as in the Integer overload
    ''' of LookupSupplier, but here the query is bracketed by OpenDB and CloseDB.
    ''' </summary>
    Public Shared Function LookupCostCenter(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet
        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter

        DBSet.OpenDB()

        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        If Not OnlyVoidRecord Then
            DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
            DaTmp.Fill(DsTmp, "")
        Else
            DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
            DaTmp.Fill(DsTmp, "")
        End If

        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp

    End Function

    Public Shared Function LookupCostCenterDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal Value As String) As DataSet

        Dim datasetCostCenter As New DataSet
        Dim daCostCenter As New SqlDataAdapter

        DBSet.OpenDB()

        daCostCenter.SelectCommand = New SqlCommand
        daCostCenter.SelectCommand.Connection = DBSet.DBConnection
        daCostCenter.SelectCommand.CommandType = CommandType.Text

        ' Value is passed through SQLString before it is joined into the command text.
        daCostCenter.SelectCommand.CommandText = "" & SQLString(Value) & ""
        daCostCenter.Fill(datasetCostCenter, "")

        'Should be clear
        daCostCenter.Dispose()
        DBSet.CloseDB()

        Return datasetCostCenter
    End Function

#End Region

#Region "Tax Scheme related detail"
    ''' <summary>
    ''' Same two-branch choice on OnlyVoidRecord as LookupCostCenter, with both branches filling the
    ''' same DataSet.
    ''' </summary>
    Public Shared Function LookupTaxScheme(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet
        Dim DsTmp As New DataSet
        Dim DaTmp As New SqlDataAdapter
        DBSet.OpenDB()
        DaTmp.SelectCommand = New SqlCommand
        DaTmp.SelectCommand.Connection = DBSet.DBConnection
        DaTmp.SelectCommand.CommandType = CommandType.Text

        If Not OnlyVoidRecord Then
            DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
            DaTmp.Fill(DsTmp, "")
        Else
            DaTmp.SelectCommand.CommandText = "" & CompanyID & ""
            DaTmp.Fill(DsTmp, "")
        End If

        'Should be clear
        DaTmp.Dispose()
        DBSet.CloseDB()

        Return DsTmp

    End Function

#End Region

End Class
