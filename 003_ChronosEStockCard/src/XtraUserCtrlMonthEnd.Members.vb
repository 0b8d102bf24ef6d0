' Names the report screen reads: the program's connection, company, user and number formats under
' the names this screen's pieces give them (one field each in Globals), its grid-layout helpers
' (kept per user and company in UserLayoutFile) and the keys and texts its pieces name.
Partial Public Class XtraUserCtrlMonthEnd

    Private ReadOnly Property gConn As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>Keeps the user's layout of this report grid (UserLayoutFile).</summary>
    Private Sub SaveGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Save(view, CStr(key), userID, company)
    End Sub

End Class
