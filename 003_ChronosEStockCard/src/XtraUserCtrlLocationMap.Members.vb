Imports System.Data.SqlClient

' What InitLocationDrawing calls and nobody declared: a tab for a saved drawing and the
' drawing's stored bytes.
Partial Public Class XtraUserCtrlLocationMap

    ''' <summary>
    ''' Adds a tab whose canvas shows the saved drawing; the tab is named after the location (a
    ''' blank name gets the numbered name a new tab gets).
    ''' </summary>
    Public Sub AddNewTabPage(ByVal drawing As IO.Stream, ByVal tabName As String)
        AddNewTabPage()
        GetSelectedCanvas().Deserialize(drawing)
        If tabName IsNot Nothing Then XtraTabCtrlLocation.SelectedTabPage.Text = tabName
    End Sub

    ''' <summary>The stored bytes of a drawing (what PCanvas.Serialize wrote), or Nothing.</summary>
    Private Function GetDrawImage(ByVal drawingID As Long) As Byte()
        Dim db As DBsetting = g_DbConnection
        db.OpenDB()
        Try
            Using cmd As New SqlCommand("SELECT DrawingImage FROM Drawing WHERE DrawingID = @DrawingID", db.DBConnection)
                cmd.Parameters.AddWithValue("@DrawingID", drawingID)
                Return TryCast(cmd.ExecuteScalar(), Byte())
            End Using
        Finally
            db.CloseDB()
        End Try
    End Function

End Class
