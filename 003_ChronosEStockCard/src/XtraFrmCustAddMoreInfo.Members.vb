' What the more-info dialog reads and nobody declared: where the user's layout of it is kept.
Partial Public Class XtraFrmCustAddMoreInfo

    ''' <summary>The company the user's layout is kept for.</summary>
    Private ReadOnly Property gnPathReg As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private Sub SaveLay(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, key, userID, company)
    End Sub

    Private Function LoadLay(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, company)
    End Function


    Private ReadOnly Property gUsrConfig As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
End Class
