' The edition codes, their descriptions and the package names whose module lists the edition
' grants, and whether this copy's licence is activated.
Partial Public Class ClsProductEdition

    ''' <summary>
    ''' True when the licence in place is a valid activated licence (not the trial): only then may
    ''' the product edition be chosen.
    ''' </summary>
    Public ReadOnly Property IsActivationValid As Boolean
        Get
            Return g_LicenseManager IsNot Nothing AndAlso g_LicenseManager.IsLicenseValid AndAlso Not g_LicenseManager.IsEvalution
        End Get
    End Property

    ''' <summary>The texts the edition look-ups compare with.</summary>
    Private NotInheritable Class EstockCardEntities
        Public NotInheritable Class EstockCardResource
            ' Edition codes (package_module, as the edition picker stores them), upper case as
            ' GetProductDescription compares them.
            Public Const cObjProductEditionProfessional As String = "PRO"
            Public Const cObjProductEditionBusiness As String = "BUSINESS"
            Public Const cObjProductEditionBasic As String = "BASIC"
            Public Const cObjProductEditionStandard As String = "STD"
            Public Const cObjProductEditionDemo As String = "DEMO"
            Public Const cObjProductEditionProfessionalDescription As String = "Professional Edition"
            Public Const cObjProductEditionBusinessDescription As String = "Business Edition"
            Public Const cObjProductEditionBasicDescription As String = "Basic Edition"
            Public Const cObjProductEditionStandardDescription As String = "Standard Edition"
            Public Const cObjProductEditionDemoDescription As String = "Demo Edition"
            ' Package names whose module codes GetModulePrivileges lists.
            Public Const cObjWarehouseProductModuleNames As String = "Warehouse"
            Public Const cObjBusinessProductModuleNames As String = "Business"
            Public Const cObjFullProductModuleNames As String = "Full"
            Public Const cObjReportProductModuleNames As String = "Report"
            Public Const cObjWarehouseExpressProductModuleNames As String = "WarehouseExpress"
        End Class
    End Class

End Class
