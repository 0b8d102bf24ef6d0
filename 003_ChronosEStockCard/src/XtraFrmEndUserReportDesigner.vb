' Designer-generated form whose constructor calls InitializeComponent and whose Dispose releases
' the components container before the base form disposes, while its fields hold a report DataSet,
' report ids and a report type string.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmEndUserReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim m_dvCBO As DataView

    Public m_dsReport As DataSet
    Dim m_dsNoFieldDataset As New DataSet
    Dim m_strPrevCaption As String = String.Empty

    Public original_id As Integer
    Public original_rpt_id As Long
    Public new_rpt_id As Long

    Public report_type As String = String.Empty

    Dim dr As DataRow

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not during finalization, and only
        ' when a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
