' Declares the labels, tabs, group boxes, buttons and text editor of a DevExpress form as a
' partial class, along with data row, data set and list fields, and handles its construction and
' disposal. The constructor runs InitializeComponent, and the field initializers have already run
' by then. Dispose releases the components container only when asked to, then passes on to the
' base XtraForm.
Imports System
Imports System.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmUserManager
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class bind to these controls' events with Handles clauses,
    ''' and Friend opens them to other code in the same assembly.
    ''' </summary>
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPageGroup As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lblUserGroupName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPagePassword As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents XtraTabPageMainGroup As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabControlGroup As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageGroupMain As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPageGroupPrivileges As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageGroupMember As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSetPic As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRemovePic As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUserRetypePassword As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Both rows stay Nothing until some code assigns them, so readers must allow for that.
    ''' </summary>
    Dim SelectedRow As DataRow
    Dim SelectedGrpRow As DataRow
    ''' <summary>
    ''' These collections are built during field initialization, so they start empty rather than
    ''' Nothing.
    ''' </summary>
    Dim dsUser As New DataSet
    Dim dsUserMgr As New DataSet
    Dim dsMenu As New DataSet
    Dim DataResults As New ArrayList

    Dim ConnectionString As String = "connectionstring"
    Dim AppName As String = "appname"

    ''' <summary>
    ''' In Visual Basic the field initializers run after the base constructor and before this body,
    ''' so the data sets already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips components.Dispose when the container was never created, and a call with
        ' disposing False touches no managed objects here.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, after the container.
        MyBase.Dispose(disposing)
    End Sub
End Class
