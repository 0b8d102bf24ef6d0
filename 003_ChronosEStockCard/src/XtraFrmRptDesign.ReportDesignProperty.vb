' Gives other code read and write access to the DataSet that this form keeps in m_dsReport.
Imports DevExpress.XtraRichEdit
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.RichText


Partial Public Class XtraFrmRptDesign
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property ReportDesign() As DataSet
        Get
            Return m_dsReport
        End Get
        Set(ByVal value As DataSet)
            ' Only the reference is stored, so the caller and the form share one DataSet object.
            m_dsReport = value
        End Set
    End Property


End Class
