Namespace ReportModule

    ''' <summary>
    ''' The store of document layouts the print preview reads (clsDefaultDocForPreview, DOC_FORM_CON):
    ''' the document designer centre XtraFrmRptDesign holds its reads (stored layouts by id, layouts kept
    ''' as files), so the one instance is that form, made when first asked for and not shown.
    ''' </summary>
    Public NotInheritable Class ReportService
        Private Shared _instance As XtraFrmRptDesign

        Public Shared Function GetInstance() As XtraFrmRptDesign
            If _instance Is Nothing OrElse _instance.IsDisposed Then _instance = New XtraFrmRptDesign
            Return _instance
        End Function
    End Class

End Namespace
