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

End Class
