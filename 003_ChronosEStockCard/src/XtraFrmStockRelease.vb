Imports eStockCardCustomReport.eStockCard
Imports Chronos.EStockCard.eStockCardResources.eStockCardResources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStockRelease
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is false when called from the finalizer, and other managed objects
        ' must not be touched then. components stays Nothing when no designer component needed a
        ' container, so the check avoids a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call releases the form's child controls and window handle. It must run on both
        ' paths, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Declared WithEvents like the controls, so Handles clauses on this controller are wired when
    ''' InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' This adapter, the DataSet and the objects below are not added to components. The Dispose
    ''' override above therefore does not release them, and whatever cleanup they need has to be
    ''' done separately.
    ''' </summary>
    Private dtadap As New SqlClient.SqlDataAdapter
    Private ds As New DataSet
    Private ojStockRelease As New clsStockRelease
    ''' <summary>
    ''' Unlike the fields around it, this builder has no initializer and stays Nothing until code
    ''' assigns it. Calling Append or ToString before that throws.
    ''' </summary>
    Private sb As Text.StringBuilder
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so Length, Trim and similar calls work before
    ''' the first assignment.
    ''' </summary>
    Private mstrLabelTxn As String = ""
    ''' <summary>
    ''' Created once per form instance and kept for the form's lifetime. Each search reuses this
    ''' object instead of starting from a new one.
    ''' </summary>
    Private objSearchResult As New AdvancedSearchResult
    ''' <summary>
    ''' Same rule as mstrLabelTxn: it starts empty so string members can be called before a value is
    ''' set.
    ''' </summary>
    Private mstrSerialNo As String = String.Empty

    ''' <summary>
    ''' Field initializers run before this body, so dtadap, ds, ojStockRelease and objSearchResult
    ''' already exist when InitializeComponent builds the controls. Any handler fired during setup
    ''' can use them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
