' Holds the designer-managed half of a DevExpress form: its Dispose override, the controls it
' declares and its form-level state. Controls are declared WithEvents, so any part of the partial
' class can attach handlers to them with Handles clauses. The remaining fields (a progress form, a
' remote device manager and device, five strings, five DataSets and a Database) are shared by all
' methods of the class.
Imports DevExpress.XtraEditors
Imports System.Net.Sockets

Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmPDACenter
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True), not during
        ' finalization, and only if the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call follows on every path, so XtraForm's own cleanup runs after the child
        ' components whatever the disposing flag is.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblNewDevStatus As System.Windows.Forms.Label
    Friend WithEvents btnChkDevStatus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExportLicense As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnImportLicense As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnInstallSQLC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblServerConf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblWebService As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIISVer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIISConf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblWebStat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblConnectionConf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnInstallServer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Private, like the Dim fields below, since Dim at class level defaults to Private; none of
    ''' this state is reachable from outside the form.
    ''' </summary>
    Private oProgress As XtrafrmProgress

    Dim oRDM As System.Devices.RemoteDeviceManager

    Dim oInDevice As System.Devices.RemoteDevice
    Dim sActivateFolder As String

    Dim sIP As String
    Dim sMobilePort As String
    Dim svalue As String
    Dim SQL As String
    ''' <summary>
    ''' Each DataSet starts as Nothing, so any method reading one depends on another method having
    ''' filled it first.
    ''' </summary>
    Dim ds As DataSet
    Dim dsSystemCodes As DataSet
    Dim dsCredentials As DataSet
    Dim dsNewSettings As DataSet
    Dim dsDevices As DataSet

    ''' <summary>
    ''' oDB is likewise Nothing until some method assigns it.
    ''' </summary>
    Dim oDB As Database


End Class
