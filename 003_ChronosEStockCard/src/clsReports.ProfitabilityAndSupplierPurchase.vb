' Builds report queries and runs them against SQL Server, filling one table per call into the
' DataSet the caller passes in. Each method assembles its command text from fragments returned by
' StringDecryptor.Decrypt, with the company id, an optional cost expression and optional caller
' filter text spliced between them. Every method follows the same order: create the adapter and
' builder, append the text, call OpenDB, attach the connection, Fill, then dispose and call
' CloseDB. The adapter and builder are class-level fields shared by all four methods, so two calls
' on the same instance must not overlap. Failures are reported by setting
' EStockCardCustomReport.dbErr and showing a message box, not by throwing.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports System.Data.SqlClient

#End Region

#Region " clsReports "

Partial Public Class clsReports

#Region " Member Variables "

    ''' <summary>
    ''' Shared adapter that every report method overwrites with a new instance and disposes before
    ''' returning, on both the success and the error path.
    ''' </summary>
    Private dta As SqlDataAdapter

#End Region

#Region " Public Procedures "

#Region " General "

    '**************************************************************************************
    'MARKETING & SALES REPORT
    '**************************************************************************************

#Region "Marketing & Sales Report"

#Region "Customer Profitability"


    ''' <summary>
    ''' Fills one table into ds from a query built with the cost expression and optional master
    ''' filter, and returns the same ds so callers can chain or ignore the result.
    ''' </summary>
    Public Function GetCustomerProfitabilitySummary(ByRef dbconn As DBsetting, _
                                                    ByVal company_id As Integer, _
                                                    ByVal ds As DataSet, ByVal sCost As String, _
                                                    ByVal sCostFieldName As String, ByVal sCostFieldGroup As String, _
                                                    Optional ByVal strMasterWhereclause As String = "", _
                                                    Optional ByVal strDetailWhereclause As String = "", _
                                                    Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strTopN As String = ""
        ' A row limit of -1 is the "no limit" marker. Any other value, such as 10, gives strTopN a
        ' decrypted prefix followed by "10".
        If (intRowLimit <> -1) Then
            strTopN = StringDecryptor.Decrypt(1498028) + CType(intRowLimit, String)
        End If

        Try
            dta = New SqlDataAdapter
            strSQL = New Text.StringBuilder

            ' An empty cost argument is replaced by a decrypted default, so the spliced cost text
            ' is never empty. A Nothing argument also compares equal to "" in Visual Basic and
            ' gets the default.
            If (sCost = "") Then sCost = StringDecryptor.Decrypt(1498040)

            strSQL.Append(StringDecryptor.Decrypt(1498096))
            strSQL.Append(StringDecryptor.Decrypt(1498298))
            strSQL.Append(StringDecryptor.Decrypt(1498498))
            strSQL.Append(StringDecryptor.Decrypt(1498742))
            strSQL.Append(StringDecryptor.Decrypt(1498756))
            ' The cost expression is inserted verbatim between two fixed fragments, so whatever
            ' text the caller passes becomes part of the command.
            strSQL.Append(StringDecryptor.Decrypt(1498886) & sCost & StringDecryptor.Decrypt(1499136))
            strSQL.Append(StringDecryptor.Decrypt(1499184))
            strSQL.Append(StringDecryptor.Decrypt(1499370))
            strSQL.Append(StringDecryptor.Decrypt(1499604))
            strSQL.Append(StringDecryptor.Decrypt(1499726))
            ' company_id is converted to its decimal text and placed between fixed fragments. For
            ' example, 3 becomes "3".
            strSQL.Append(StringDecryptor.Decrypt(1499858) & CType(company_id, String) & StringDecryptor.Decrypt(1499896))
            strSQL.Append(StringDecryptor.Decrypt(1500032))
            ' The master filter is added only when non-empty, behind a fixed decrypted connector,
            ' so callers pass bare condition text.
            If strMasterWhereclause.ToString <> String.Empty Then
                strSQL.Append(StringDecryptor.Decrypt(1500182) & strMasterWhereclause)
            End If
            strSQL.Append(StringDecryptor.Decrypt(1500196))
            strSQL.Append(StringDecryptor.Decrypt(1500372))
            ' The query repeats the cost, company and master-filter splices in a second section.
            ' Any change to how one section is filtered must be mirrored here to keep both
            ' sections consistent.
            strSQL.Append(StringDecryptor.Decrypt(1500506) & sCost & StringDecryptor.Decrypt(1500756))
            strSQL.Append(StringDecryptor.Decrypt(1500804))
            strSQL.Append(StringDecryptor.Decrypt(1500978))
            strSQL.Append(StringDecryptor.Decrypt(1501296))
            strSQL.Append(StringDecryptor.Decrypt(1501412))
            strSQL.Append(StringDecryptor.Decrypt(1501538) & CType(company_id, String) & StringDecryptor.Decrypt(1501576))
            strSQL.Append(StringDecryptor.Decrypt(1501712))
            If strMasterWhereclause.ToString <> String.Empty Then
                strSQL.Append(StringDecryptor.Decrypt(1501862) & strMasterWhereclause)
            End If
            strSQL.Append(StringDecryptor.Decrypt(1501876))
            strSQL.Append(StringDecryptor.Decrypt(1502046))


            ' The connection is opened before Fill. SqlDataAdapter.Fill leaves an already-open
            ' connection open, which is why CloseDB is called explicitly afterwards.
            dbconn.OpenDB()

            dta.SelectCommand = New SqlClient.SqlCommand
            dta.SelectCommand.Connection = dbconn.DBConnection
            dta.SelectCommand.CommandText = strSQL.ToString
            dta.SelectCommand.CommandTimeout = EStockCardCustomReport.CommandTimeOutValue
            ' Rows go into a table of ds named by a decrypted string. Fill appends to that table
            ' if ds already holds it, so repeated calls with the same ds accumulate rows.
            dta.Fill(ds, StringDecryptor.Decrypt(1502148))

            dta.Dispose()
            ' Closes the connection that Fill left open because it was opened beforehand.
            dbconn.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            ' Errors are recorded in a shared flag and shown to the user. The method still returns
            ' ds, with whatever it held before the failure, so callers must check dbErr to detect
            ' a failed fill.
            EStockCardCustomReport.dbErr = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                       My.Resources.Resources.Msg_Title_ERR, _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Error)


            ' The error path repeats the success-path cleanup so the connection is not left open
            ' after a failed query.
            dta.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try

        ' The returned DataSet is the same instance the caller passed in, not a copy.
        Return ds

    End Function

    ''' <summary>
    ''' Same build-and-fill sequence as the customer summary but with no cost expression. The
    ''' company id and master filter are each spliced once.
    ''' </summary>
    Public Function GetSupplierPurchaseSummary(ByRef dbconn As DBsetting, _
                                               ByVal company_id As Integer, _
                                               ByVal ds As DataSet, _
                                               Optional ByVal strMasterWhereclause As String = "", _
                                               Optional ByVal strDetailWhereclause As String = "", _
                                               Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strTopN As String = ""
        If (intRowLimit <> -1) Then
            strTopN = StringDecryptor.Decrypt(1502184) + CType(intRowLimit, String)
        End If

        Try
            dta = New SqlDataAdapter
            strSQL = New Text.StringBuilder

            strSQL.Append(StringDecryptor.Decrypt(1502196))
            strSQL.Append(StringDecryptor.Decrypt(1502428))
            strSQL.Append(StringDecryptor.Decrypt(1502638))
            ' The company id is inserted as text between fixed fragments, exactly as in the other
            ' report methods.
            strSQL.Append(StringDecryptor.Decrypt(1502720) & CType(company_id, String) & StringDecryptor.Decrypt(1502812))
            strSQL.Append(StringDecryptor.Decrypt(1502946))
            ' The master filter is added only when non-empty, after a fixed connector, so the
            ' caller supplies just the condition.
            If strMasterWhereclause.ToString <> String.Empty Then
                strSQL.Append(StringDecryptor.Decrypt(1503060) & strMasterWhereclause)
            End If
            strSQL.Append(StringDecryptor.Decrypt(1503074))
            strSQL.Append(StringDecryptor.Decrypt(1503270))


            dbconn.OpenDB()

            dta.SelectCommand = New SqlClient.SqlCommand
            dta.SelectCommand.Connection = dbconn.DBConnection
            dta.SelectCommand.CommandText = strSQL.ToString
            dta.SelectCommand.CommandTimeout = EStockCardCustomReport.CommandTimeOutValue
            ' Fills a separate decrypted table name in ds, so this result can sit in the same
            ' DataSet as the other reports' tables.
            dta.Fill(ds, StringDecryptor.Decrypt(1503358))

            dta.Dispose()
            dbconn.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            ' Same failure handling as the other methods: the flag is set, a message is shown, and
            ' ds is returned unchanged by this call.
            EStockCardCustomReport.dbErr = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                       My.Resources.Resources.Msg_Title_ERR, _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Error)


            dta.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try

        Return ds

    End Function

#End Region

#Region "Item Profitability"

    ''' <summary>
    ''' The only method here that splices the detail filter into its text. Each section of the query
    ''' gets the master filter followed by the detail filter.
    ''' </summary>
    Public Function GetItemProfitabilityDetail(ByRef dbconn As DBsetting, _
                                               ByVal company_id As Integer, _
                                               ByVal ds As DataSet, ByVal sCost As String, _
                                               ByVal sCostFieldName As String, ByVal sCostFieldGroup As String, _
                                               Optional ByVal strMasterWhereclause As String = "", _
                                               Optional ByVal strDetailWhereclause As String = "", _
                                               Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strTopN As String = ""
        If (intRowLimit <> -1) Then
            strTopN = StringDecryptor.Decrypt(1503398) + CType(intRowLimit, String)
        End If

        Try
            dta = New SqlDataAdapter
            strSQL = New Text.StringBuilder

            ' An empty cost argument falls back to a decrypted default before any text is built.
            If (sCost = "") Then sCost = StringDecryptor.Decrypt(1503410)

            strSQL.Append(StringDecryptor.Decrypt(1503466))
            strSQL.Append(StringDecryptor.Decrypt(1503770))
            strSQL.Append(StringDecryptor.Decrypt(1504094))
            strSQL.Append(StringDecryptor.Decrypt(1504350))
            strSQL.Append(StringDecryptor.Decrypt(1504664))
            strSQL.Append(StringDecryptor.Decrypt(1504680))
            strSQL.Append(StringDecryptor.Decrypt(1505092) & sCost & StringDecryptor.Decrypt(1505312))
            strSQL.Append(StringDecryptor.Decrypt(1505364))
            strSQL.Append(StringDecryptor.Decrypt(1505754))
            strSQL.Append(StringDecryptor.Decrypt(1505990))
            strSQL.Append(StringDecryptor.Decrypt(1506234) & CType(company_id, String) & StringDecryptor.Decrypt(1506360))
            strSQL.Append(StringDecryptor.Decrypt(1506368))

            ' The master filter, when present, goes behind its own fixed connector.
            If strMasterWhereclause.ToString <> String.Empty Then
                strSQL.Append(StringDecryptor.Decrypt(1506586) & strMasterWhereclause)
            End If

            ' The detail filter is appended raw, with no fragment before it. Its text must read
            ' correctly directly after whatever precedes it, which is either the master filter or
            ' the fixed fragment when no master filter is given.
            If strDetailWhereclause.ToString <> String.Empty Then
                strSQL.Append(strDetailWhereclause)
            End If

            strSQL.Append(StringDecryptor.Decrypt(1506600))
            strSQL.Append(StringDecryptor.Decrypt(1506868))
            strSQL.Append(StringDecryptor.Decrypt(1507114))
            strSQL.Append(StringDecryptor.Decrypt(1507132))
            strSQL.Append(StringDecryptor.Decrypt(1507402))
            ' Second section of the query with the same cost splice. Both sections must use the
            ' same cost expression for their figures to be comparable.
            strSQL.Append(StringDecryptor.Decrypt(1507740) & sCost & StringDecryptor.Decrypt(1507774))
            strSQL.Append(StringDecryptor.Decrypt(1508014))
            strSQL.Append(StringDecryptor.Decrypt(1508188))
            strSQL.Append(StringDecryptor.Decrypt(1508514))
            strSQL.Append(StringDecryptor.Decrypt(1508744) & CType(company_id, String) & StringDecryptor.Decrypt(1508864))
            strSQL.Append(StringDecryptor.Decrypt(1508872))

            ' The master and detail filters are repeated in the same order as in the first
            ' section, keeping the two sections filtered identically.
            If strMasterWhereclause.ToString <> String.Empty Then
                strSQL.Append(StringDecryptor.Decrypt(1509090) & strMasterWhereclause)
            End If

            If strDetailWhereclause.ToString <> String.Empty Then
                strSQL.Append(strDetailWhereclause)
            End If

            strSQL.Append(StringDecryptor.Decrypt(1509104))
            strSQL.Append(StringDecryptor.Decrypt(1509360))
            strSQL.Append(StringDecryptor.Decrypt(1509602))

            dbconn.OpenDB()

            dta.SelectCommand = New SqlClient.SqlCommand
            dta.SelectCommand.Connection = dbconn.DBConnection
            dta.SelectCommand.CommandText = strSQL.ToString
            dta.SelectCommand.CommandTimeout = EStockCardCustomReport.CommandTimeOutValue
            ' Results land in their own decrypted table name within ds.
            dta.Fill(ds, StringDecryptor.Decrypt(1509886))

            dta.Dispose()
            dbconn.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            EStockCardCustomReport.dbErr = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                       My.Resources.Resources.Msg_Title_ERR, _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Error)


            dta.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Follows the same pattern as the customer summary, with cost, company id and master filter
    ''' each spliced into two sections of the query. The date arguments are accepted in the
    ''' signature.
    ''' </summary>
    Public Function GetItemProfitabilitySummary(ByRef dbconn As DBsetting, _
                                                ByVal company_id As Integer, _
                                                ByVal ds As DataSet, ByVal sCost As String, _
                                                ByVal sCostFieldName As String, ByVal sCostFieldGroup As String, _
                                                ByVal StartDate As DateTime, _
                                                ByVal EndDate As DateTime, _
                                                Optional ByVal strMasterWhereclause As String = "", _
                                                Optional ByVal strDetailWhereclause As String = "", _
                                                Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strTopN As String = ""
        If (intRowLimit <> -1) Then
            strTopN = StringDecryptor.Decrypt(1509920) + CType(intRowLimit, String)
        End If

        Try
            dta = New SqlDataAdapter
            strSQL = New Text.StringBuilder

            ' An empty cost argument is replaced by a decrypted default here too.
            If (sCost = "") Then sCost = StringDecryptor.Decrypt(1509932)

            strSQL.Append(StringDecryptor.Decrypt(1509988))
            strSQL.Append(StringDecryptor.Decrypt(1510286))
            strSQL.Append(StringDecryptor.Decrypt(1510518))
            strSQL.Append(StringDecryptor.Decrypt(1510766))
            strSQL.Append(StringDecryptor.Decrypt(1510786))
            strSQL.Append(StringDecryptor.Decrypt(1511032) & sCost & StringDecryptor.Decrypt(1511254))
            strSQL.Append(StringDecryptor.Decrypt(1511396))
            strSQL.Append(StringDecryptor.Decrypt(1511652))
            ' The company id is inserted as text into the first section.
            strSQL.Append(StringDecryptor.Decrypt(1511874) & CType(company_id, String) & StringDecryptor.Decrypt(1512038))
            strSQL.Append(StringDecryptor.Decrypt(1512044))

            If strMasterWhereclause.ToString <> String.Empty Then
                strSQL.Append(StringDecryptor.Decrypt(1512304) & strMasterWhereclause)
            End If

            strSQL.Append(StringDecryptor.Decrypt(1512318))
            strSQL.Append(StringDecryptor.Decrypt(1512602))
            strSQL.Append(StringDecryptor.Decrypt(1512864) & sCost & StringDecryptor.Decrypt(1513082))
            strSQL.Append(StringDecryptor.Decrypt(1513218))
            strSQL.Append(StringDecryptor.Decrypt(1513462))
            ' The company id is inserted again into the second section, so both sections are
            ' restricted to the same company.
            strSQL.Append(StringDecryptor.Decrypt(1513672) & CType(company_id, String) & StringDecryptor.Decrypt(1513830))
            strSQL.Append(StringDecryptor.Decrypt(1513934))

            ' The master filter is repeated for the second section only when non-empty, matching
            ' the first section's condition.
            If strMasterWhereclause.ToString <> String.Empty Then
                strSQL.Append(StringDecryptor.Decrypt(1514192) & strMasterWhereclause)
            End If

            strSQL.Append(StringDecryptor.Decrypt(1514206))
            strSQL.Append(StringDecryptor.Decrypt(1514484))

            dbconn.OpenDB()

            dta.SelectCommand = New SqlClient.SqlCommand
            dta.SelectCommand.Connection = dbconn.DBConnection
            dta.SelectCommand.CommandText = strSQL.ToString
            dta.SelectCommand.CommandTimeout = EStockCardCustomReport.CommandTimeOutValue
            ' Fills a decrypted table name in ds. Rows are appended if that table already exists
            ' there.
            dta.Fill(ds, StringDecryptor.Decrypt(1514632))

            dta.Dispose()
            dbconn.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            ' On failure the shared error flag is set and the message shown. Cleanup then closes
            ' the connection before ds is returned.
            EStockCardCustomReport.dbErr = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _
                                                       My.Resources.Resources.Msg_Title_ERR, _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Error)


            dta.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try

        Return ds

    End Function

#End Region

#End Region

#End Region

#End Region

End Class

#End Region
