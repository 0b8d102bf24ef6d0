' Static helpers that read currency rates, item prices and company details from a SQL Server
' database through a shared DBsetting, plus two general runners for any select or non-query text.
' Most lookups open the connection with OpenDB, run one command and call CloseDB before returning.
' SelectCommand and InsertCommand can instead reuse a connection that is already open when
' OpenConnection is False, and neither of them closes it. Missing data gives a sentinel value (0,
' -1, an empty string or Nothing), and several methods also catch exceptions into those same
' values. The company text and the logo both come from the same CompanyDetails row; the logo's
' bytes are fetched by an id stored in that row.
Imports System.IO
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports System.Drawing.Imaging
Imports Chronos.EStockCard.Sync

Partial Public Class Common


    ''' <summary>
    ''' Returns the exchange rate from the row with the latest real_exchange_date for this currency
    ''' pair and company. It returns 0 when there is no such row or the rate is null. If several
    ''' rows share that latest date, ExecuteScalar takes the first row returned.
    ''' </summary>
    Public Shared Function getTodayCurrencyRate(ByRef dbSet As DBsetting, ByVal FromCurrency As String, ByVal ToSystemCurrency As String, ByVal CompanyID As Integer) As Double
        dbSet.OpenDB()
        getTodayCurrencyRate = 0
        Dim sqlComm As New SqlClient.SqlCommand
        sqlComm.Connection = dbSet.DBConnection
        sqlComm.CommandType = CommandType.Text
        ' The subquery repeats all three filters, so the maximum date is found per pair and
        ' company, not across the whole table.
        sqlComm.CommandText = "select exchange_rate from CurrencyRateMaster where from_currency=@fcurr and to_currency=@tcurr and company_id=@compID and real_exchange_date in(select max(real_exchange_date) from CurrencyRateMaster where from_currency=@fcurr and to_currency=@tcurr and company_id=@compID)"
        sqlComm.Parameters.Add("@fcurr", SqlDbType.NVarChar).Value = FromCurrency
        sqlComm.Parameters.Add("@tcurr", SqlDbType.NVarChar).Value = ToSystemCurrency
        sqlComm.Parameters.Add("@compID", SqlDbType.Int).Value = CompanyID
        Dim gob As Object = sqlComm.ExecuteScalar()
        If (Not gob Is Nothing AndAlso Not Convert.IsDBNull(gob)) Then
            getTodayCurrencyRate = Double.Parse(gob.ToString())
        End If
        sqlComm.Dispose()
        dbSet.CloseDB()
    End Function
    ''' <summary>
    ''' Fills a new DataSet with every result set the text returns; ADO.NET names these tables
    ''' Table, Table1 and so on. Any exception gives Nothing rather than an empty DataSet, so
    ''' callers must tell the two apart.
    ''' </summary>
    Public Shared Function SelectCommand(ByRef dbset As DBsetting, ByVal sqlstring As String, Optional OpenConnection As Boolean = True) As DataSet
        Dim ds As New DataSet
        Try

            If OpenConnection Then dbset.OpenDB()

            Using adapter = New SqlClient.SqlDataAdapter
                adapter.SelectCommand = New SqlClient.SqlCommand
                adapter.SelectCommand.Connection = dbset.DBConnection
                adapter.SelectCommand.CommandType = CommandType.Text
                adapter.SelectCommand.CommandText = sqlstring
                adapter.Fill(ds)
                adapter.Dispose()
            End Using

            Return ds
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs any non-query text and returns ExecuteNonQuery's row count. It returns -1 on an
    ''' exception, but ExecuteNonQuery itself also returns -1 for statements that are not inserts,
    ''' updates or deletes.
    ''' </summary>
    Public Shared Function InsertCommand(ByRef dbset As DBsetting, ByVal sqlstring As String, Optional OpenConnection As Boolean = True) As Integer
        Try

            If OpenConnection Then dbset.OpenDB()

            Using sqlComm = New SqlClient.SqlCommand
                sqlComm.Connection = dbset.DBConnection
                sqlComm.CommandType = CommandType.Text
                sqlComm.CommandText = sqlstring
                Return sqlComm.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Maps PriceScheme to a price column: 0 is Price_Retail and 1 to 10 are Price_Customer1 to
    ''' Price_Customer10. For example, 3 runs "select Price_Customer3 from ItemMaster ...". Any
    ''' other value leaves strAdd empty, so no query runs and the result stays 0.
    ''' </summary>
    Public Shared Function GetItemPrice(ByRef dbSet As DBsetting, ByVal ItemCode As String, ByVal CompanyID As Integer, ByVal PriceScheme As Integer) As Double
        Dim getPrice As New SqlClient.SqlCommand
        dbSet.OpenDB()
        getPrice.Connection = dbSet.DBConnection
        Dim strAdd As String = String.Empty
        GetItemPrice = 0

        Select Case PriceScheme
            Case 0
                strAdd = "Price_Retail"
            Case 1
                strAdd = "Price_Customer1"
            Case 2
                strAdd = "Price_Customer2"
            Case 3
                strAdd = "Price_Customer3"
            Case 4
                strAdd = "Price_Customer4"
            Case 5
                strAdd = "Price_Customer5"
            Case 6
                strAdd = "Price_Customer6"
            Case 7
                strAdd = "Price_Customer7"
            Case 8
                strAdd = "Price_Customer8"
            Case 9
                strAdd = "Price_Customer9"
            Case 10
                strAdd = "Price_Customer10"
        End Select

        If strAdd.Trim <> String.Empty Then
            getPrice.CommandText = "select " & strAdd & " from ItemMaster where Item_Code='" + sqlSafe(ItemCode) + "' and Company_ID=" & CompanyID
            Dim gob As Object = getPrice.ExecuteScalar()
            ' Only a boxed Double is accepted; a null, a missing row or any other runtime type
            ' leaves the price at 0.
            If (Not gob Is Nothing And Not Convert.IsDBNull(gob)) AndAlso TypeOf gob Is Double Then
                GetItemPrice = Double.Parse(gob.ToString())
            End If
        End If

        getPrice.Dispose()
        dbSet.CloseDB()
    End Function

    ''' <summary>
    ''' Finds a company by exact name and returns the Company_ID of the first matching row. It
    ''' returns -1 when there is no match or that id is null, and the connection is closed on both
    ''' paths.
    ''' </summary>
    Public Shared Function getCompanyID(ByRef dbSet As DBsetting, ByVal CompanyName As String) As Integer
        dbSet.OpenDB()
        Dim ds As New DataSet
        Dim myCommand As New System.Data.SqlClient.SqlDataAdapter
        myCommand.SelectCommand = New SqlClient.SqlCommand
        myCommand.SelectCommand.Connection = dbSet.DBConnection
        myCommand.SelectCommand.CommandType = CommandType.Text
        myCommand.SelectCommand.CommandText = "select * from CompanyDetails where Company='" & sqlSafe(CompanyName) & "'"
        myCommand.Fill(ds, "Company")
        If ds.Tables(0).Rows.Count > 0 Then
            If Not Convert.IsDBNull(ds.Tables(0).Rows(0).Item("Company_ID")) Then
                dbSet.CloseDB()
                Return CInt(ds.Tables(0).Rows(0).Item("Company_ID"))
            End If
        End If
        dbSet.CloseDB()
        Return -1
    End Function

    ''' <summary>
    ''' Counts the rows whose Company_ID is not null. Any error is swallowed and gives 0, and the
    ''' Finally block closes the connection in every case.
    ''' </summary>
    Public Shared Function GetCompanyCount(ByRef dbSet As DBsetting) As Integer

        Dim retVal As Integer = 0

        dbSet.OpenDB()
        Try
            Using sqlComm As New SqlClient.SqlCommand
                sqlComm.Connection = dbSet.DBConnection
                sqlComm.CommandText = "select count([Company_ID]) from CompanyDetails"
                retVal = CInt(sqlComm.ExecuteScalar())
            End Using
        Catch ex As Exception

        Finally
            dbSet.CloseDB()
        End Try

        Return retVal
    End Function


    ''' <summary>
    ''' Builds a multi-line block of company text from one CompanyDetails row. If IsInteger rejects
    ''' the id, it returns an empty string before any database work.
    ''' </summary>
    Public Shared Function getCompanyInfo(ByRef dbSet As DBsetting, ByVal CompanyID As String) As String
        If Not IsInteger(CompanyID) Then Return ""
        Try
            dbSet.OpenDB()
            Dim ds As New DataSet
            Dim myCommand As New System.Data.SqlClient.SqlDataAdapter
            myCommand.SelectCommand = New SqlClient.SqlCommand
            myCommand.SelectCommand.Connection = dbSet.DBConnection
            myCommand.SelectCommand.CommandType = CommandType.Text
            myCommand.SelectCommand.CommandText = "select * from CompanyDetails where Company_ID = " & CompanyID
            myCommand.Fill(ds, "Company")
            If ds.Tables(0).Rows.Count > 0 Then
                ' The filled DataSet is a disconnected copy, so the connection can be closed
                ' before the columns are read.
                dbSet.CloseDB()
                Dim CompanyInfo As String = ""
                CompanyInfo = ds.Tables(0).Rows(0).Item("Company").ToString
                ' Null columns turn into empty strings through ToString, so a null or empty
                ' address line is skipped with no blank line. For example, an empty Address2 puts
                ' Address3 straight under Address1.
                If (ds.Tables(0).Rows(0).Item("Address1").ToString <> String.Empty) Then
                    CompanyInfo += vbCrLf
                    CompanyInfo += ds.Tables(0).Rows(0).Item("Address1").ToString
                End If
                If (ds.Tables(0).Rows(0).Item("Address2").ToString <> String.Empty) Then
                    CompanyInfo += vbCrLf
                    CompanyInfo += ds.Tables(0).Rows(0).Item("Address2").ToString
                End If
                If (ds.Tables(0).Rows(0).Item("Address3").ToString <> String.Empty) Then
                    CompanyInfo += vbCrLf
                    CompanyInfo += ds.Tables(0).Rows(0).Item("Address3").ToString
                End If
                If (ds.Tables(0).Rows(0).Item("Address4").ToString <> String.Empty) Then
                    CompanyInfo += vbCrLf
                    CompanyInfo += ds.Tables(0).Rows(0).Item("Address4").ToString
                End If

                ' The postcode, city and state line is always added. When all three are empty it
                ' still reads " , ".
                CompanyInfo += vbCrLf + ds.Tables(0).Rows(0).Item("Postcode").ToString + " "
                CompanyInfo += ds.Tables(0).Rows(0).Item("City").ToString + ", "
                CompanyInfo += ds.Tables(0).Rows(0).Item("State").ToString

                ' The phone line is always present, while the fax and e-mail lines below appear
                ' only when those columns are non-empty.
                CompanyInfo += vbCrLf + "Tel No : " + ds.Tables(0).Rows(0).Item("Company_phone_no").ToString

                If (ds.Tables(0).Rows(0).Item("Company_fax_no").ToString <> String.Empty) Then
                    CompanyInfo += vbCrLf + "Fax No : " + ds.Tables(0).Rows(0).Item("Company_fax_no").ToString
                End If

                If (ds.Tables(0).Rows(0).Item("Company_email").ToString <> String.Empty) Then
                    CompanyInfo += vbCrLf + "E-mail : " + ds.Tables(0).Rows(0).Item("Company_email").ToString
                End If

                getCompanyInfo = CompanyInfo

            Else
                dbSet.CloseDB()
                getCompanyInfo = ""
            End If
        Catch ex As Exception
            ' Any exception gives an empty string, the same result as an unknown id.
            getCompanyInfo = ""
        End Try
    End Function

    ''' <summary>
    ''' Company_Logo holds a numeric image id, not the image itself. That id is parsed to Int64, its
    ''' bytes are fetched through ClsSystem.GetItemImagebyID and then decoded into an Image. The
    ''' result is Nothing for a rejected id, no row, a blank logo column, no bytes or any exception.
    ''' </summary>
    Public Shared Function getCompanyLogo(ByRef dbSet As DBsetting, ByVal CompanyID As String) As Image
        Dim companyLogo As Image = Nothing

        If Not IsInteger(CompanyID) Then Return Nothing
        Try
            dbSet.OpenDB()
            Dim ds As New DataSet
            Dim myCommand As New System.Data.SqlClient.SqlDataAdapter
            myCommand.SelectCommand = New SqlClient.SqlCommand
            myCommand.SelectCommand.Connection = dbSet.DBConnection
            myCommand.SelectCommand.CommandType = CommandType.Text
            myCommand.SelectCommand.CommandText = "select * from CompanyDetails where Company_ID = " & CompanyID
            myCommand.Fill(ds, "Company")
            If ds.Tables(0).Rows.Count > 0 Then
                dbSet.CloseDB()
                If (ds.Tables(0).Rows(0).Item("Company_Logo").ToString().Trim() <> String.Empty) Then
                    Dim logo As Byte() = ClsSystem.GetItemImagebyID(Convert.ToInt64(ds.Tables(0).Rows(0).Item("Company_Logo").ToString().Trim()))
                    If (Not logo Is Nothing) Then
                        ' An Image made by FromStream needs its stream to stay readable for as
                        ' long as the image is used, so this stream is not disposed here.
                        Dim stream As New MemoryStream(logo)
                        Dim ImageLogo As Image = Drawing.Image.FromStream(stream)
                        companyLogo = ImageLogo
                        Return companyLogo
                    End If
                End If
            Else
                dbSet.CloseDB()
                Return Nothing
            End If
            ' This point is reached only when the row exists but the logo column is blank or no
            ' bytes came back; the method then falls through to return Nothing.
            ds.Dispose()
            myCommand.Dispose()
        Catch ex As Exception
            Return Nothing
        End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns start_current_date from the most recent SessionLog row, ordered by session_date,
    ''' where reset_mode is 1 for this company.
    ''' </summary>
    Public Shared Function GetLastResetDate(ByRef dbconn As DBsetting, ByVal company_id As Integer) As Date
        Try
            Dim da As New SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            dbconn.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = "select TOP 1 start_current_date from SessionLog WHERE comp_id = " & company_id & " and reset_mode = 1 ORDER BY session_date desc"
            da.Fill(ds, "Table")
            da.Dispose()
            dbconn.CloseDB()
            ' With no row, Exit Function returns the default Date value, which is midnight of 1
            ' January of year 1.
            If ds.Tables("Table").Rows.Count = 0 Then Exit Function
            Return CDate(ds.Tables("Table").Rows(0).Item("start_current_date"))
        Catch ex As Exception
            dbconn.CloseDB()
        End Try
    End Function

End Class
