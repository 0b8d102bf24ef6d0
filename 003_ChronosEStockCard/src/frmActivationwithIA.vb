''' <summary>The licence types the login tells apart (clsLicenseManager's LicenseType values).</summary>
Public NotInheritable Class frmActivationwithIA
    Public Const FULL_LICENSE_TYPE As String = "NOLIMIT"
    Public Const SUBSCRIPTION_LICENSE_TYPE As String = "1YEAR"
    Public Const STANDARD_LICENSE_TYPE As String = "EVAL"
End Class
