Imports DevExpress.XtraEditors
Partial Public Class XtraUserCtrlMthEndMaxView
    ''' <summary>
    ''' Controls gc and gv exist only after InitializeComponent runs.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class
