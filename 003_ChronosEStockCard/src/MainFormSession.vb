''' <summary>
''' The session as the menu start pages reach it: the main window, the edition's limits, the
''' connection and the company whose records are read (the pages pass it where the look-ups take
''' the company id).
''' </summary>
Public NotInheritable Class MainFormSession

    Public Shared ReadOnly Instance As New MainFormSession

    Public ReadOnly Property MainForm As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property

    Public ReadOnly Property EditionLimitControl As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    Public ReadOnly Property EditionLimit As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    Public ReadOnly Property DbConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Public ReadOnly Property DbTransaction As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

End Class

''' <summary>The main window, whose list of count tiles the sales start page adds its tiles to.</summary>
Public NotInheritable Class gc_AlertPixel
    Public Shared ReadOnly Property Instance As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property
End Class
