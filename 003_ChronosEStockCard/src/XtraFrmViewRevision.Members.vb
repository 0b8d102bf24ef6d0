''' <summary>
''' Members the revision viewer uses and does not declare: its connection and its saved layouts.
''' </summary>
Partial Public Class XtraFrmViewRevision

    ''' <summary>
    ''' Reads the shared g_DbConnection on every access, so a later change to it is seen on the next
    ''' read.
    ''' </summary>
    Private ReadOnly Property gSQLConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>The company the saved layouts belong to.</summary>
    Private ReadOnly Property gLayoutStorage As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private Sub SaveUserLayout(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(layout, key, userID, company)
    End Sub
    Private Sub SaveUserLayoutGridView(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Grid views are saved under the key plus "|grid", so a form layout and a grid layout with
        ' the same key stay apart: key "rev" is stored as "rev|grid".
        UserLayoutFile.Save(view, key & "|grid", userID, company)
    End Sub
    Private Sub LoadUserLayout(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(layout, key, userID, company)
    End Sub
    Private Sub LoadUserLayoutGridView(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Adds the same "|grid" suffix as SaveUserLayoutGridView; passing a grid view to
        ' LoadUserLayout with the plain key would read the non-grid entry instead.
        UserLayoutFile.Restore(view, key & "|grid", userID, company)
    End Sub

End Class
