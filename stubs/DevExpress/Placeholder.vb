Namespace DevExpress.Utils
    Friend Module Placeholder
    End Module
End Namespace
