Imports DevExpress.XtraBars

''' <summary>
''' Read-only grid whose columns bind to data fields by FieldName.
''' </summary>
Partial Public Class XtraUserCtrlStkTakeMaxView
    Inherits DevExpress.XtraEditors.XtraUserControl
    ''' <summary>
    ''' Grid controls exist only after InitializeComponent.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
