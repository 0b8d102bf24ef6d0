Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' What the designer's save handler (BtnSaveHandler.vb) uses: the name dialog a new layout is saved
''' under, the database, a layout's id from its content, quoting, and removing a layout whose save failed.
''' </summary>
Partial Public Class SaveCommandHandler

    ''' <summary>The one name dialog (the designer centre reads the name back from it as rptDesign).</summary>
    Friend Shared ReadOnly frmSaveRepDialog As New XtraFrmEnterReportName

    Private ReadOnly Property DBHelper As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The language the layout is saved for (0 English, 1 the second language).</summary>
    Private ReadOnly Property dLanguageID As Integer
        Get
            Return If(String.Equals(My.Settings.language, "English", StringComparison.OrdinalIgnoreCase) OrElse My.Settings.language = "", 0, 1)
        End Get
    End Property

    ''' <summary>A positive id made from the layout's bytes, so one layout always gets the same id.</summary>
    Private Function GetImageHashKey(ByVal stream As MemoryStream) As Int64
        Dim hash() As Byte
        Using sha As System.Security.Cryptography.SHA1 = System.Security.Cryptography.SHA1.Create()
            hash = sha.ComputeHash(stream.ToArray())
        End Using
        Return BitConverter.ToInt64(hash, 0) And Int64.MaxValue
    End Function

    Private Function SqlSafeText(ByVal text As String) As String
        Return If(text, String.Empty).Replace("'", "''")
    End Function

    ''' <summary>Removes the stored layout with this id; the number of rows removed.</summary>
    Private Function DeleteReportImage(ByVal id As Int64) As Integer
        Dim cmd As New SqlCommand("DELETE FROM report WHERE report_id = @id", DBHelper.DBConnection)
        cmd.Parameters.AddWithValue("@id", id)
        DBHelper.OpenDB()
        Try
            Return cmd.ExecuteNonQuery()
        Finally
            DBHelper.CloseDB()
            cmd.Dispose()
        End Try
    End Function

End Class
