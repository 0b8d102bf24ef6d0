''' <summary>
''' Members of the purchase advanced search that its code uses and no piece declares: the
''' connection and the company the supplier list is read with.
''' </summary>
Partial Public Class XtraFrmAdvancedSearchP

    Private ReadOnly Property g_DBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private NotInheritable Class ePDA_CM
        Public Shared ReadOnly Property CurrentLanguage As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
    End Class

End Class
