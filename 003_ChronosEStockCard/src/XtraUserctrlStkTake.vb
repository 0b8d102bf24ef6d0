<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserctrlStkTake
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call. On the finalizer path
        ' (disposing False), other managed objects may already be finalized, so they are left
        ' alone. components stays Nothing when the designer created no container-owned components,
        ' which is why it is checked first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If so it runs on both paths. The control's own handle and
        ' child controls are then released even when there is no component container or disposing
        ' is False.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nvUOM As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvSystemSetting As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvCompanyProfile As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvLocation As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvAlertConfig As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvUserManager As DevExpress.XtraNavBar.NavBarItem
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
    Friend WithEvents BandedGridColumn19 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn20 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn

    '#Region "Class level variables"

    Private clsRep As clsReports
    ''' <summary>
    ''' Each of these strings starts as Nothing, not as an empty string, until it is assigned. A
    ''' test for Nothing and a test for an empty value give different answers here, and
    ''' String.IsNullOrEmpty covers both.
    ''' </summary>
    Private baseity As String
    Private param As String
    Private subParam As String
    ''' <summary>
    ''' reportDT is a DataSet, not a DataTable, so it can carry several tables. Code reading it has
    ''' to pick a table by name or index rather than treat it as one table of rows.
    ''' </summary>
    Private reportDT As DataSet

    Private reportTitle As String
    Private FilterType As String
    Private SRCode As String
    Private LocCode As String
    Private Period As String
    Private subTittle As String
    Private ItemCode As String
    Private iType As String
    Private groupBy As String

    '#End Region
End Class
