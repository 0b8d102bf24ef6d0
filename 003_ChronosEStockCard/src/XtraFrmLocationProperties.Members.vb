' What the fixed-item dialog reads and nobody declared: the item-code column and where the
' user's layout of the dialog is kept.
Partial Public Class XtraFrmLocationProperties

    ''' <summary>Column names of the item rows.</summary>
    Private NotInheritable Class DbCommon
        Public Const ITM_CD As String = "ITEM_CODE"
    End Class

    Private Const Str_LocationPropertiesLayoutName As String = "LocationProperties"
    ''' <summary>The folder under xmlFilePath the layout customization form opens and saves in.</summary>
    Private Const EStkCreportFolderName As String = "Layout"
    ''' <summary>The padding the layout gets on its first load.</summary>
    Private XtraPadding As Integer = 2

    Private ReadOnly Property xmlFilePath As String
        Get
            Return Application.LocalUserAppDataPath
        End Get
    End Property

    ''' <summary>The company the layout is kept for.</summary>
    Private ReadOnly Property LayoutConnection As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private Sub SaveLayoutToXml(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, key, userID, company)
    End Sub

    ''' <summary>Puts back the user's layout of the dialog; False when none was kept.</summary>
    Private Function RestoreLayoutFromXml(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, company)
    End Function

End Class
