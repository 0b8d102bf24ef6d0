''' <summary>
''' The list of databases on the program's server, which the upgrade dialog reads again after an
''' activation has changed the edition.
''' </summary>
Partial Public Class Database

    Public Shared Property DatabaseListing As DataTable

    Public Shared Sub GetDatabaseListing()
        Dim ds As DataSet = New Database().SelectCommand(g_DbConnection, "SELECT name FROM master.dbo.sysdatabases ORDER BY name")
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then DatabaseListing = ds.Tables(0)
    End Sub
End Class
