' What the attachment dialog reads and nobody declared: the attachment table's columns, the
' document statuses, the database and the stored files.
Partial Public Class XtraFrmAddAttachment

    ' The attachment table and its columns.
    Private Const dtAttachment As String = "Attachment"
    Private NotInheritable Class AttachAutoId
        Public Const FieldName As String = "AttachAutoId"
    End Class
    Private NotInheritable Class AttachID
        Public Const FieldName As String = "AttachID"
    End Class
    Private NotInheritable Class AttachOrder
        Public Const FieldName As String = "AttachOrder"
    End Class
    Private NotInheritable Class CompanyID
        Public Const FieldName As String = "CompanyID"
    End Class
    Private NotInheritable Class Filename
        Public Const FieldName As String = "Filename"
    End Class
    Private NotInheritable Class FileExtension
        Public Const FieldName As String = "FileExtension"
    End Class
    Private NotInheritable Class CreateUserID
        Public Const FieldName As String = "CreateUserID"
    End Class
    Private NotInheritable Class CreateDate
        Public Const FieldName As String = "CreateDate"
    End Class
    Private NotInheritable Class LastUpdateUserID
        Public Const FieldName As String = "LastUpdateUserID"
    End Class
    Private NotInheritable Class LastUpdateDate
        Public Const FieldName As String = "LastUpdateDate"
    End Class
    ''' <summary>The button column that opens an attachment.</summary>
    Private NotInheritable Class TreeListButtonForFocus
        Public Const FieldName As String = "OpenAttachment"
    End Class

    ''' <summary>The key the user's layout of the dialog is kept under.</summary>
    Private NotInheritable Class FormID
        Public Const Cap_Txn_Attachment_AddNew As String = "Cap_Txn_Attachment_AddNew"
    End Class

    ' The statuses of the document the attachments belong to.
    Private Const ctDraft As String = "Draft"
    Private Const ctApproved As String = "Approved"
    Private Const ctComplete As String = "Complete"
    Private Const ctVoid As String = "Void"

    Private ReadOnly Property objDatabase As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The program's texts.</summary>
    Private ReadOnly Property GetResourceManager As System.Resources.ResourceManager
        Get
            Return My.Resources.ResourceManager
        End Get
    End Property

    ''' <summary>A stored file's bytes.</summary>
    Private Shared Function GetImagebyID(ByVal id As Long) As Byte()
        Return clsPublic.LoadPhotoData(id)
    End Function


    ''' <summary>The program's texts.</summary>
    Private Shared ReadOnly Property rm As System.Resources.ResourceManager
        Get
            Return My.Resources.ResourceManager
        End Get
    End Property

    ''' <summary>The company the user's layouts of the dialog are kept for.</summary>
    Private ReadOnly Property intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>Stores an attached file; its picture ID, or -1 when it was not stored.</summary>
    Private Shared Function SaveImage(ByVal data As Byte()) As Long
        Return clsPublic.SavePhotoData(data)
    End Function

    ''' <summary>Removes a stored file; the number removed, or -1 when the database refused.</summary>
    Private Shared Function DeleteImage(ByVal id As Long) As Integer
        Try
            Return clsPublic.DeletePhotoData(id)
        Catch ex As System.Data.SqlClient.SqlException
            Return -1
        End Try
    End Function

    ''' <summary>The user and the user's layouts of the dialog's grid and layout.</summary>
    Private NotInheritable Class General
        Public Shared ReadOnly Property objUserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        ''' <summary>Keeps the grid's columns (shown, position, width).</summary>
        Public Shared Sub SaveCollapseGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            MasterDataLayout.SaveGrid(view, key & ".Grid", userID, company)
        End Sub

        Public Shared Sub LoadCollapseGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            MasterDataLayout.LoadGrid(view, key & ".Grid", userID, company)
        End Sub

        Public Shared Sub SaveUserScreenSetting(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            MasterDataLayout.Save(layout, key & ".Layout", userID, company)
        End Sub

        Public Shared Sub LoadUserScreenSetting(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            MasterDataLayout.Load(layout, key & ".Layout", userID, company)
        End Sub
    End Class

    ''' <summary>The attachment list's filter value helper as the dialog names it.</summary>
    Private NotInheritable Class eStockCardBusiness
        Public NotInheritable Class Common
            Public NotInheritable Class General
                ''' <summary>The value as a quoted literal for a DataTable filter.</summary>
                Public Shared Function FormatValue(ByVal value As String) As String
                    Return QuotedStr(value)
                End Function
            End Class
        End Class
    End Class
End Class
