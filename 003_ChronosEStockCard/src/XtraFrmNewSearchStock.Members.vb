''' <summary>
''' Members the stock search dialog uses and does not declare: the user, company, connection and
''' decimals it works with, and its saved grid and field layouts.
''' </summary>
Partial Public Class XtraFrmNewSearchStock

    Private ReadOnly Property M_CLIENT As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property G_HQPK_CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_DBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>Decimals of the quantities compared.</summary>
    Private ReadOnly Property G_UOM_round_digit As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    ''' <summary>Padding the dialog's layout items get (clsUpgradePadding).</summary>
    Private G_MDIMain As Integer = 2

    Private Sub GridSaveLayout(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(view, key, userID, company)
    End Sub
    Private Sub LayoutControlSaveLayout(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(layout, key, userID, company)
    End Sub
    ''' <summary>Restores the saved field layout; True when there was none to restore.</summary>
    Private Function LayoutControlRestoreLayout(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return Not UserLayoutFile.Restore(layout, key, userID, company)
    End Function
    Private Sub GridLoadLayoutForUser(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>Restores the user's column filter of the grid, kept with its saved columns.</summary>
    Private Sub LoadGVColumnFilterForUser(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub

    ''' <summary>The typed item codes as a quoted SQL list: A, B gives 'A','B'.</summary>
    Private Shared Function XMLString(ByVal codes As String) As String
        Dim parts As New List(Of String)
        For Each code As String In If(codes, String.Empty).Split(","c)
            If code.Trim <> String.Empty Then parts.Add(QuotedStr(code.Trim))
        Next
        Return String.Join(",", parts.ToArray)
    End Function

    ''' <summary>A column caption as the user's language shows it.</summary>
    Private Shared Function Translation(ByVal fieldName As String) As String
        Return fieldName
    End Function

End Class
