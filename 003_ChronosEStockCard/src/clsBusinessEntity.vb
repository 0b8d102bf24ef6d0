''' <summary>
''' The program's business services as the report-name dialog asks for them: its document manager is
''' the document designer centre's layout store (ReportModule.ReportService).
''' </summary>
Public NotInheritable Class clsBusinessEntity

    Public Shared ReadOnly Property Instance As New clsBusinessEntity

    Public Function GetDocumentManager() As XtraFrmRptDesign
        Return ReportModule.ReportService.GetInstance()
    End Function

End Class
