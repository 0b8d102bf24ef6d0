Imports System.Data.SqlClient

''' <summary>
''' What the product screen shares with the program: the database, the edition's record limits and
''' the item pictures kept in the database (tblImage).
''' </summary>
Public NotInheritable Class clsPublic

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property OpenDatabaseConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Public Shared ReadOnly Property GlobalCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>How dates are written into an item's date fields.</summary>
    Public Shared ReadOnly Property GlobalItemDateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property

    ''' <summary>The edition's record limits and counts.</summary>
    Public Shared ReadOnly Property objActivationManager As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>A picture as PNG bytes.</summary>
    Public Shared Function ConvertImageToByteArray(ByVal image As Image) As Byte()
        Using ms As New IO.MemoryStream()
            Using copy As New Bitmap(image)
                copy.Save(ms, Imaging.ImageFormat.Png)
            End Using
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>Stores a picture and returns its ID, or -1 when it could not be stored.</summary>
    Public Shared Function SavePhotoData(ByVal data As Byte()) As Long
        Dim db As DBsetting = OpenDatabaseConnection
        Try
            db.OpenDB()
            Using cmd As New SqlCommand("INSERT INTO tblImage (ImgData) VALUES (@ImgData); SELECT CAST(SCOPE_IDENTITY() AS bigint)", db.DBConnection)
                cmd.Parameters.Add("@ImgData", SqlDbType.VarBinary, -1).Value = data
                Return Convert.ToInt64(cmd.ExecuteScalar())
            End Using
        Catch ex As SqlException
            Return -1
        Finally
            db.CloseDB()
        End Try
    End Function

    ''' <summary>The picture ID an older item record kept as a path ID.</summary>
    Public Shared Function ConvertOldImgPathIDToNumber(ByVal pathID As Long) As Integer
        Return CInt(pathID)
    End Function


    ''' <summary>A stored picture's bytes, or Nothing.</summary>
    Public Shared Function LoadPhotoData(ByVal id As Long) As Byte()
        Dim db As DBsetting = OpenDatabaseConnection
        db.OpenDB()
        Try
            Using cmd As New SqlCommand("SELECT ImgData FROM tblImage WHERE ImgID = @ImgID", db.DBConnection)
                cmd.Parameters.AddWithValue("@ImgID", id)
                Return TryCast(cmd.ExecuteScalar(), Byte())
            End Using
        Finally
            db.CloseDB()
        End Try
    End Function

    ''' <summary>Removes a stored picture; the number of pictures removed.</summary>
    Public Shared Function DeletePhotoData(ByVal id As Long) As Integer
        Dim db As DBsetting = OpenDatabaseConnection
        db.OpenDB()
        Try
            Using cmd As New SqlCommand("DELETE FROM tblImage WHERE ImgID = @ImgID", db.DBConnection)
                cmd.Parameters.AddWithValue("@ImgID", id)
                Return cmd.ExecuteNonQuery()
            End Using
        Finally
            db.CloseDB()
        End Try
    End Function
End Class
