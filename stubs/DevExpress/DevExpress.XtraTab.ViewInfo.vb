' Plain stand-in for the DevExpress.XtraTab.ViewInfo namespace (tab header button events).
Namespace DevExpress.XtraTab.ViewInfo
    Public Class ClosePageButtonEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As Object, page As Object)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
        Public ReadOnly Property Page As Object
        Public ReadOnly Property PrevPage As Object
    End Class
End Namespace
