' Carries a saved flag, initially False, plus two untyped lists of report names and tags.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System

Public Class ReportListResult
    Public bIsSaved As Boolean = False
    Public arrReportName As New ArrayList
    Public arrReportTag As New ArrayList
End Class
