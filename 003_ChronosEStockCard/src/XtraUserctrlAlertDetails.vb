<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserctrlAlertDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lycStartDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycEndDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycExpiryDay As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycDays As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycMonth As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycTxnNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSuppCust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycTxnNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSuppCustFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSerialNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycLct As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycCommon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycAlertEvent As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSerialNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycLctFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycArea As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycAreaFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycGrouping As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycUnitCost As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycPayment As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycFind As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents imgReport As System.Windows.Forms.ImageList
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    ''' <summary>
    ''' These fields are not in the components container, so the Dispose override below leaves them
    ''' alone. Anything here that needs releasing must be released elsewhere.
    ''' </summary>
    Private Report As clsReports
    Private strConnectionString As String
    Private strServerConnect As String
    Public m_strReportType As String
    Private strServerName As String
    Private strDBSelect As String
    Private strUsrId As String
    Private UserCtrlGC1 As XtraUserctrlGC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components field stays Nothing unless the designer added a component that needs a
        ' container, hence the check. When disposing is False (the finalizer path), other managed
        ' objects must not be touched, so the container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' MyBase.Dispose runs whether or not disposing is True, so the base control's cleanup
        ' happens on both the explicit and the finalizer path. It comes after the container so the
        ' components are released before the control itself.
        MyBase.Dispose(disposing)
    End Sub

End Class
