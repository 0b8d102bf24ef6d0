' What the location-code dialog reads and nobody declared: the table and columns of the
' location list it adds codes to, and its helpers.
Partial Public Class XtraFrmAddLocationCode

    ' The location list (the rack dialog's bin table): the first table of dsLocation.
    Private Const LOC_TABLE As Integer = 0
    ' The part a code is added to, besides a rack.
    Private Const AREA As String = "Area"
    Private Const ITEM_PARTNAME As String = "taGName"
    Private Const AREANAME_COLUMN As String = "Location"
    Private Const LOCATION_TABLE As String = "tagNameLabel"
    Private Const LOCATIONCODE_COLUMN As String = "taGNameCodeLabel"
    Private Const ITEM_PART_LOCATION As String = "taGNameCodeLabelValue"
    Private Const LocationItemLimitColumn As String = "taGLimit"
    Private Const LocationIsAutoIncrement As String = "IsAutoIncrement"
    Private Const LocationRackLevel As String = "row"
    Private Const LocationRackCol As String = "col"
    Private Const LocationRackLevelPrefix As String = "LevelPrefix"
    Private Const LocationRackColPrefix As String = "ColPrefix"

    ''' <summary>The padding the layout gets on its first load.</summary>
    Private xduPadHandle As Integer = 2

    ''' <summary>The text with each apostrophe doubled, for a value inside quotes in a filter.</summary>
    Private Shared Function tosqlstr(ByVal value As String) As String
        Return FixQuote(value)
    End Function


    ''' <summary>Keeps the user's layout of the dialog.</summary>
    Private Sub GSavelayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, key, userID, company)
    End Sub

    ''' <summary>Puts back the user's layout of the dialog; False when none was kept.</summary>
    Private Function LoadLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, company)
    End Function
End Class
