<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserCtrlMonthEnd
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents NvLabelListing As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvLabelDesigner As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvAlertViewer As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvImport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvDataArchive As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvHelp As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvUpgradeProduct As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvProductRegister As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvCheckForUpdate As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvExport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvAboutDialog As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvTutorial As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem2 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem3 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvQuickStart As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvDeactivate As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn

    ''' <summary>
    ''' Dim at class level makes this Private. It is still shared by every partial file of
    ''' XtraUserCtrlMonthEnd, but no other class can see it.
    ''' </summary>
    Dim m_clsReports As clsReports

    ''' <summary>
    ''' These String fields start as Nothing, not an empty string. VB's = operator treats Nothing as
    ''' equal to "", but members such as .Length or .Trim() throw on Nothing. Guard with
    ''' String.IsNullOrEmpty before calling them.
    ''' </summary>
    Dim m_CurrentReportCriteria As String
    Dim m_sSearchSQL As String
    Dim m_strTbAlias As String
    Dim m_strHdrTable As String
    ''' <summary>
    ''' Nothing until the control assigns a DataSet. Reading its Tables collection before then
    ''' throws NullReferenceException.
    ''' </summary>
    Dim m_conReports As DataSet
    Dim m_sDocNo As String
    ''' <summary>
    ''' Declared as String, so any arithmetic on it needs an explicit numeric conversion. A
    ''' conversion fails when the value is empty or not a number.
    ''' </summary>
    Dim m_Qty As String
    Dim m_sTxnNo As String
    Dim m_sLCode As String

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, so it must be
        ' checked before disposing. disposing is False on the finalizer path, where other managed
        ' objects may already be finalized and must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, including when components is Nothing or disposing is False, so the
        ' base control always releases its own resources. Keep it last so the container is emptied
        ' before the base class tears down the control.
        MyBase.Dispose(disposing)
    End Sub

End Class
