' What the rack dialog reads and nobody declared: its modes, the rack's property keys, the bin
' status and the state it works with.
Partial Public Class XtraFrmLocationRackEditing

    ' TableMode: a rack just dropped on the map, or one already there.
    Public Const MODE_ADDNEW As String = "ADDNEW"
    Public Const MODE_EDITING As String = "EDITING"

    ''' <summary>Status of a bin row (tbLocation.IsDumped): 2 is a removed bin.</summary>
    Private Enum LocationDumpedStatus
        Created = 0
        Dumped = 2
    End Enum

    ''' <summary>
    ''' The keys a rack (PTextBox) keeps its settings under: its name, the bin counts and prefixes
    ''' (the keys the location-code dialog reads), the limits and the area.
    ''' </summary>
    Private NotInheritable Class LocationTAG
        Public Const TAGNAME As String = "LOCATION_NM"
        Public Const TOTAL_BIN As String = "TOTAL_BIN"
        Public Const ROW_NAME As String = "RackColCounter"
        Public Const LEVEL_NAME As String = "RackLevelCounter"
        Public Const ROW_PREFIXSYMBOL As String = "RackCol"
        Public Const LEVEL_PREFIXSYMBOL As String = "RackLevel"
        Public Const ITEM_LIMIT As String = "RackColLimit"
        Public Const ROW_COL As String = "AREA"
        Public Const HAS_SERIAL_NO_LIMIT As String = "HAS_SERIAL_NO_LIMIT"
        Public Const SERIAL_NO_LIMIT As String = "SERIAL_NO_LIMIT"
        Public Const IGNORE_DASH As String = "IGNORE_DASH"
    End Class

    ''' <summary>The database the bins are checked in.</summary>
    Private ReadOnly Property pDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The user whose layout of the dialog is kept.</summary>
    Private ReadOnly Property DBUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property strUserName As String
        Get
            Return g_CurrentUser.UserName
        End Get
    End Property

    ''' <summary>The edition's locked features.</summary>
    Private ReadOnly Property clsProductEditionLimitControl As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>A text as a quoted literal for a DataTable filter: O'Neil gives 'O''Neil'.</summary>
    Private Shared Function MakeSQLCompat(ByVal value As String) As String
        Return QuotedStr(value)
    End Function

    Private Sub saveLayoutcontrolColumn(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal userName As String)
        MasterDataLayout.Save(layout, key, userID, g_CompanyID)
    End Sub

    ''' <summary>Puts back the user's layout of the dialog; False when none was kept.</summary>
    Private Function setupLayoutcontrolColumn(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal userName As String) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, g_CompanyID)
    End Function


    ''' <summary>The padding the layout gets on its first load.</summary>
    Private gUpgradePadding As Integer = 2
End Class
