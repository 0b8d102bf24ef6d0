' Plain stand-in for the DevExpress.XtraEditors.DXErrorProvider namespace (error kinds of grid/editor errors).
Namespace DevExpress.XtraEditors.DXErrorProvider
    Public Enum ErrorType
        None
        [Default]
        Information
        Warning
        Critical
        User1
        User2
        User3
        User4
        User5
        User6
        User7
        User8
        User9
    End Enum
End Namespace
