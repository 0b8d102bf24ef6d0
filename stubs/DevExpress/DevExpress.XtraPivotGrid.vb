' Plain stand-in for the DevExpress.XtraPivotGrid namespace: the pivot grid control (the product only holds one).
Namespace DevExpress.XtraPivotGrid

    Public Class PivotGridControl
        Inherits Control
    End Class

End Namespace
