' Declares the controls and state of a DevExpress form for editing a company profile, covering the
' company code, name and web URL, address, phone and fax, contact person, logo, and the save,
' close and delete buttons. The fields carry the edit state: a clsCompanyProfile built on
' g_DbConnection, a resource-supplied component ID, a new-profile flag, the current DataRow and
' DataSet, a company ID, and login and delete flags. The constructor runs InitializeComponent, and
' Dispose releases the designer's component container before the base form.
Imports System.ServiceProcess
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.My.Resources
Imports eStockCard3.eStocksetup
Imports eStockCardCustomReport.EStockCardTools
Imports eStockCard3.clsFastBackground
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Data.SqlClient
Imports eStockCard3.clsReplication
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmCompanyProfile
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers for these controls be bound with Handles clauses; each control is
    ''' only a declaration here and stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents XtraTabControlCompanyProfile As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageMain As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblEmail As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPosition As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPosition As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpctrlPhone As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblFaxNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPhoneNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPhoneNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpctrlAddress As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddress4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddress3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddress2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAddress1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpctrlMainCompany As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCompanyURL As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtcompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtcompanyCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCompanyWebURL As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCompanyName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCompCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents cmbCountry As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtfaxStart As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPhoneStart As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPostCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpctrlLogo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PicLogo As DevExpress.XtraEditors.PictureEdit
    ''' <summary>
    ''' Despite its cmb prefix, cmbState is declared as a TextEdit, not a ComboBoxEdit like
    ''' cmbCountry, so it takes free text rather than offering a drop-down list.
    ''' </summary>
    Friend WithEvents cmbState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdDeleteProfile As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Field initializers run before the constructor body, so g_DbConnection must
    ''' already be set up when this form is constructed. Otherwise the profile object is built
    ''' without it.
    ''' </summary>
    Private moCompanyProfile As New clsCompanyProfile(g_DbConnection)
    ''' <summary>
    ''' The ID comes from the project's string resources instead of being a literal in code.
    ''' </summary>
    Private msComponentID As String = StringResources.CompanyProfileID
    ''' <summary>
    ''' Starts True, so the form is in new-profile mode until code sets this flag to False.
    ''' </summary>
    Private mbNewCompanyProfile As Boolean = True
    ''' <summary>
    ''' moRow, mDataSet and msCompanyID have no initializers and stay Nothing until assigned, so
    ''' code that reads them must check for Nothing first.
    ''' </summary>
    Private moRow As DataRow
    Private mDataSet As DataSet
    Private msCompanyID As String
    Private mLogin As Boolean = False
    Private mDeleteProfile As Boolean

    ''' <summary>
    ''' In VB, field initializers run after the base constructor and before InitializeComponent, so
    ''' moCompanyProfile already exists before any control is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing when the designer added no components, so it is disposed
        ' only on an explicit Dispose call and only when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose runs in both cases, whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub
End Class
