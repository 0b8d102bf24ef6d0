''' <summary>The insufficient-stock report's control: the report tree's generic report control (XtraUserctrlGC).</summary>
Public Class XtraUserctrlInsufficientStk
    Inherits XtraUserctrlGC
End Class
