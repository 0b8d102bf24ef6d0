Imports System.Collections.Generic
Imports System.Data.SqlClient

' What the company profile form's pieces read and nobody declared: its actions, the company
' table's name and columns, the writer's result, the database and the helpers they call.
Partial Public Class XtraFrmCompanyProfile

    ' The form's actions (the editing mode the viewer or the login gives: Add, Edit, Copy, Reuse).
    Private Const FORM_ACTION_ADD As String = "Add"
    Private Const FORM_ACTION_EDIT As String = "Edit"
    Private Const FORM_ACTION_DUPLICATE As String = "Copy"
    Private Const FORM_ACTION_SAVE_AS As String = "SaveAs"
    Private Const FORM_ACTION_SUB_EDIT As String = "Reuse"
    ''' <summary>What clsCompanyProfile.Save and Update return on success.</summary>
    Private Const FORM_ACTION_SUCCESS As String = "Successfully save record."

    ' The company list's table and columns (Common.LookupCompany fills OriginalDs and FocusedRow under
    ' these names; tblCompany has Code too, which the look-up of a new company's ID reads).
    Private Const TABLE_NAME_COMPANY_PROFILE As String = "Company"
    Private Const FIELD_NAME_COMPANY_ID As String = "ID"
    Private Const FIELD_NAME_COMPANY_CODE As String = "Code"
    Private Const FIELD_NAME_COMPANY_NAME As String = "Desc_1"

    Private ReadOnly Property IBaseDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property objdb As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The server each company's data is on: the one the program is connected to.</summary>
    Private ReadOnly Property m_dicCoyProfileList As Dictionary(Of Integer, CoyProfile)
        Get
            Return New Dictionary(Of Integer, CoyProfile) From {{g_CompanyID, New CoyProfile With {.ServerName = g_DbConnection.SQLServerName}}}
        End Get
    End Property

    Private NotInheritable Class CoyProfile
        Public Property ServerName As String
    End Class

    ''' <summary>Takes the action from the editing mode (TableMode) and loads the profile for it.</summary>
    Private Sub PopulateAction(ByVal action As String)
        If mTableName IsNot Nothing Then m_strFormAction = mTableName
        LoadProfiles(m_strFormAction)
    End Sub

    ''' <summary>Phone and fax numbers take digits only (and control keys such as Backspace).</summary>
    Private Sub OnKeyPressNumbersOnly(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>The profile's text fields refuse quotes, which the company's SQL cannot hold.</summary>
    Private Sub CheckNotAllowedCharacters(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = """"c OrElse e.KeyChar = "'"c Then e.Handled = True
    End Sub

    ''' <summary>The logo as PNG bytes.</summary>
    Private Shared Function ImageToByteArray(ByVal image As Image) As Byte()
        Using ms As New IO.MemoryStream()
            Using copy As New Bitmap(image)
                copy.Save(ms, Imaging.ImageFormat.Png)
            End Using
            Return ms.ToArray()
        End Using
    End Function


    ''' <summary>The table clsCompanyProfile.LookupCompanyDetail fills.</summary>
    Private Const TABLE_NAME As String = "Company"

    ''' <summary>The company being edited and deleted.</summary>
    Private ReadOnly Property g_intCoyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The company database as the prefix of a table name in SQL text (eStock.dbo.).</summary>
    Private ReadOnly Property g_strDataDb As String
        Get
            Return g_DbConnection.DatabaseName & ".dbo."
        End Get
    End Property

    ''' <summary>The company details file (lines Key=Value) a new profile is filled from.</summary>
    Private NotInheritable Class ProfileFiles
        Public ReadOnly Property g_CompanyFileName As String
            Get
                Return IO.Path.Combine(Application.StartupPath, "CompanyProfile.ini")
            End Get
        End Property
    End Class

    Private ReadOnly g_objAppSetting As New ProfileFiles

    ''' <summary>The edition's record counts, which count the company just added.</summary>
    Private ReadOnly Property gClsGlobal As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>Stores the logo; its picture ID.</summary>
    Private Shared Function SaveImage(ByVal data As Byte()) As Long
        Return clsPublic.SavePhotoData(data)
    End Function

    ''' <summary>The stored logo's bytes, or Nothing.</summary>
    Private Shared Function LoadImage(ByVal id As Long) As Byte()
        Return clsPublic.LoadPhotoData(id)
    End Function

    ''' <summary>Removes the stored logo; the number of pictures removed.</summary>
    Private Shared Function DeleteImage(ByVal id As Long) As Integer
        Return clsPublic.DeletePhotoData(id)
    End Function

    ''' <summary>True when the database of the open connection has the table.</summary>
    Private Shared Function IsTableExists(ByVal connection As SqlConnection, ByVal table As String, ByVal closeAfter As Boolean) As Boolean
        If connection.State <> ConnectionState.Open Then connection.Open()
        Try
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @name", connection)
                cmd.Parameters.AddWithValue("@name", table)
                Return CInt(cmd.ExecuteScalar()) > 0
            End Using
        Finally
            If closeAfter Then connection.Close()
        End Try
    End Function
End Class
