' Declares the per-instance state that the other parts of this partial form share, such as cached
' DataSets, the current key, screen mode and work lists, and creates and disposes the
' designer-built components.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Variables Declaration "
    Dim m_dsPOPayment As DataSet = Nothing
    Private m_dsPOPaymentDetail As DataSet = Nothing
    Private m_dsBankListFilter As DataSet = Nothing
    ''' <summary>
    ''' Unlike the DataSets around it, which start as Nothing, this one exists from construction.
    ''' </summary>
    Dim m_dsFID As DataSet = New DataSet
    Dim m_dsPODetail As DataSet = Nothing
    Dim m_dsPOPV As DataSet = Nothing
    Dim m_intY As Integer = 0
    Dim m_strKey As String = String.Empty
    Dim m_PrimaryKey As Integer = -1
    ''' <summary>
    ''' L runs for each new form instance, since VB field initializers execute in the constructor
    ''' before InitializeComponent.
    ''' </summary>
    Private m_strLockRecordKey As String = L("010101")
    Private m_strFromVAT As String = L("010102")
    Private m_vatTable As DataTable = New DataTable
    Private m_purchasePayBL As PurchaseModuleConvertToInfo = New PurchaseModuleConvertToInfo
    Private m_dtTemp As DataSet = Nothing
    Private m_resultSearchPurchase As clsResultAdvancedSearchPurchase = New clsResultAdvancedSearchPurchase
    ''' <summary>
    ''' Public so a caller can set the mode after construction; it starts as View.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View
    Public m_CallFromReport As Boolean = False

    Dim m_dsAcc As DataSet = New DataSet
    Dim m_strStausPost As String = String.Empty
    Public txtCustom As ArrayList = New ArrayList
    Dim m_PODetailSelect As ArrayList = New ArrayList
    Dim m_Tablecolumn As Integer = 1
    Dim m_TaxDocNo As Double = 0

#End Region

    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created none, so the check avoids a null
        ' dereference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
