Option Strict On
Option Explicit On

Namespace My.Resources

    ' SQL pieces of the supplier and customer maintenance reports (clsReports). The texts are in SQLScripts.resx.
    Friend NotInheritable Class SQLScripts

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.SQLScripts", GetType(SQLScripts).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property AndClause() As String
            Get
                Return ResourceManager.GetString("AndClause", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property CondModelFieldClause() As String
            Get
                Return ResourceManager.GetString("CondModelFieldClause", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property CondModuleVisibleImagetypeClause() As String
            Get
                Return ResourceManager.GetString("CondModuleVisibleImagetypeClause", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property PartA_End() As String
            Get
                Return ResourceManager.GetString("PartA_End", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerItem_PartA() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerItem_PartA", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerItem_PartB() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerItem_PartB", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerItem_PartC() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerItem_PartC", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerItem_PartD() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerItem_PartD", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerItem_PartE() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerItem_PartE", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartA() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartA", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartB() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartB", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartC() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartC", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartD() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartD", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartE() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartE", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartF() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartF", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartG() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartG", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartH() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartH", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartI() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartI", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartJ() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartJ", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetCustomerMasterMainteneance_PartK() As String
            Get
                Return ResourceManager.GetString("Report_GetCustomerMasterMainteneance_PartK", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierItem_PartA() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierItem_PartA", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierItem_PartB() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierItem_PartB", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierItem_PartC() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierItem_PartC", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierItem_PartD() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierItem_PartD", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartA() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartA", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartB() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartB", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartC() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartC", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartD() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartD", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartE() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartE", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartF() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartF", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartG() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartG", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartH() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartH", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartI() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartI", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartJ() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartJ", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Report_GetSupplierMasterMainteneance_PartK() As String
            Get
                Return ResourceManager.GetString("Report_GetSupplierMasterMainteneance_PartK", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectTopString() As String
            Get
                Return ResourceManager.GetString("SelectTopString", Nothing)
            End Get
        End Property

    End Class
End Namespace
