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


    ''' <summary>The dialog's modes and the columns and property keys it reads.</summary>
    Private NotInheritable Class AppConst
        ' Fixed items of locations (with or without their stock rule), and the location and
        ' stock-rule groupings.
        Public Const SETUP_ITEMLOC As String = "SETUP_ITEMLOC"
        Public Const SETUP_ITEMLOC_RULE As String = "SETUP_ITEMLOC_RULE"
        Public Const SETUP_LOCGROUPING As String = "SETUP_LOCGROUPING"
        Public Const SETUP_STKRULEGROUPING As String = "SETUP_STKRULEGROUPING"
        Public Const LOC_ID As String = "LOC_ID"
        Public Const ITM_CD As String = DbCommon.ITM_CD
        ''' <summary>The rack's name on the map (the key the rack dialog stores it under).</summary>
        Public Const RACK_NO As String = "LOCATION_NM"
    End Class

    ''' <summary>The tables of the location data the dialog edits.</summary>
    Private NotInheritable Class ModuleName
        ''' <summary>The locations (Common.LookupLocation's table).</summary>
        Public Const LOCATION As String = "LOCATION"
        Public Const ITEMSTOCKLOCATION As String = "ITEMSTOCKLOCATION"
        Public Const LOCATION_DEFAULT_STOCK_RULE As String = "LOCATION_DEFAULT_STOCK_RULE"
        Public Const TEMPLOCATION As String = "TEMPLOCATION"
        Public Const LOCATION_GROUP As String = "LOCATION_GROUP"
    End Class

    ''' <summary>
    ''' The location maintenance opens the dialog to add, edit or remove a location's fixed items
    ''' (its own modes): all of them are the fixed-item setup.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Select Case TableMode
            Case AppConst.SETUP_ITEMLOC, AppConst.SETUP_ITEMLOC_RULE, AppConst.SETUP_LOCGROUPING, AppConst.SETUP_STKRULEGROUPING
            Case Else
                TableMode = AppConst.SETUP_ITEMLOC
        End Select
        MyBase.OnLoad(e)
    End Sub
End Class
