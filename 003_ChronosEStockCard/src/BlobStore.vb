Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' The binary objects the label designer keeps in the company database (table tblBlob): the saved
''' canvas of a label and its picture. Each gets a number that the label rows keep (lngLabelOID,
''' intPictureOid / lngEPDID) and the printing engine reads the picture back by.
''' </summary>
Public NotInheritable Class BlobStore

    Private Sub New()
    End Sub

    ''' <summary>Stores the bytes; returns their number.</summary>
    Public Shared Function CreateBlob(ByVal dbset As DBsetting, ByVal data As Byte()) As Long
        Using cn As New SqlConnection(dbset.DBConnectionString)
            cn.Open()
            Using cmd As New SqlCommand("INSERT INTO tblBlob (BlobData) VALUES (@data); SELECT CAST(SCOPE_IDENTITY() AS bigint)", cn)
                cmd.Parameters.Add("@data", SqlDbType.VarBinary, -1).Value = data
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>Stores what the stream holds, from its start.</summary>
    Public Shared Function CreateBlob(ByVal dbset As DBsetting, ByVal data As Stream) As Long
        Using ms As New MemoryStream
            data.Position = 0
            data.CopyTo(ms)
            Return CreateBlob(dbset, ms.ToArray)
        End Using
    End Function

    ''' <summary>Stores the picture as PNG; -1 when it can't be written as one.</summary>
    Public Shared Function CreateImageBlob(ByVal dbset As DBsetting, ByVal picture As Image) As Long
        Dim data As Byte()
        Try
            Using ms As New MemoryStream
                picture.Save(ms, Imaging.ImageFormat.Png)
                data = ms.ToArray
            End Using
        Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is Runtime.InteropServices.ExternalException
            Return -1
        End Try
        Return CreateBlob(dbset, data)
    End Function

    ''' <summary>The stored bytes, or Nothing when there are none under that number.</summary>
    Public Shared Function GetBlobData(ByVal dbset As DBsetting, ByVal id As Long) As Byte()
        Using cn As New SqlConnection(dbset.DBConnectionString)
            cn.Open()
            Using cmd As New SqlCommand("SELECT BlobData FROM tblBlob WHERE BlobID = @id", cn)
                cmd.Parameters.AddWithValue("@id", id)
                Dim value As Object = cmd.ExecuteScalar()
                If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
                Return CType(value, Byte())
            End Using
        End Using
    End Function

    Public Shared Sub DeleteBlob(ByVal dbset As DBsetting, ByVal id As Long)
        Using cn As New SqlConnection(dbset.DBConnectionString)
            cn.Open()
            Using cmd As New SqlCommand("DELETE FROM tblBlob WHERE BlobID = @id", cn)
                cmd.Parameters.AddWithValue("@id", id)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
