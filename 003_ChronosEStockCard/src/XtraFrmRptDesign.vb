Imports System.Drawing.Printing

Partial Public Class XtraFrmRptDesign

#Region " Private Variables "
    Private cDefault As DataView
    Public m_dsReport As DataSet
    Private m_dsAddCol As DataSet
    ''' <summary>
    ''' Unlike the other DataSets, this one exists before anything assigns it.
    ''' </summary>
    Private m_dsDocument As New DataSet
    Private m_sReportID As String = String.Empty
    Public original_id As Integer       'current default report being updated
    Public original_rpt_id As Long      'Id of the originally opened report
    Public new_rpt_id As Long           'Id of the newly added Report
    Public report_type As String = String.Empty
    Private currentRowDefault As DataRow
#End Region

    ''' <summary>
    ''' Designer controls stay Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
