' Form class holding several DataSets and an edition object, all created empty with the form, plus
' its constructor and disposal.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.Xpo
Imports System.Threading.Thread
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraScheduler

Partial Public Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim blnCreateNewDB As Boolean = False

    Private dsSysConfig As New DataSet
    Private dsPdaRouteSetup As New DataSet
    Private dsPdaQrSetup As New DataSet
    Private objProEd As New ClsProductEdition
    Dim dsUDRpt As New DataSet

    ''' <summary>
    ''' InitializeComponent builds the designer's controls, so it must run before anything touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on explicit disposal, and only when the designer created a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
