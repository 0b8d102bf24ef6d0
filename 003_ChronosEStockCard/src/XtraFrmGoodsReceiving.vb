' Declares part of a designer-generated goods receiving form derived from the DevExpress XtraForm.
' It adds WithEvents editor, grid column and layout fields, plus state fields holding DataSets,
' user details, conversion and search info, and ArrayLists. No methods appear here, so these
' fields are state that the class's methods share.
Imports DevExpress.XtraNavBar
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports eStockCardCustomReport
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses on the class's methods bind to these editors' events.
    ''' </summary>
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gcNonMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepNonMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents dtpReserveCol9 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lycdatetime1 As DevExpress.XtraLayout.LayoutControlItem

#Region "Field Declaration"
    ''' <summary>
    ''' Fields declared with Dim at class level are Private in Visual Basic, unlike the Public
    ''' fields here, which other classes can read and replace.
    ''' </summary>
    Dim m_dsMainForm As DataSet
    Dim ds As DataSet
    Public m_dsGoodsReceivingDetail As DataSet
    Dim m_dsItem As DataSet
    Dim m_dsComboData As DataSet
    Dim dtItem As DataSet
    Dim dtLoc As DataSet
    Dim dtSerial As DataSet
    Dim m_intPrimaryKey As Integer
    Dim m_strUserID As String
    Dim m_intUserAccessRight As Integer
    Dim m_strUserName As String
    Dim m_strActionName As String
    Dim m_dtGoodsReceiving As DataTable
    Dim m_PurchaseModuleConvertToInfo As PurchaseModuleConvertToInfo
    Dim m_clsResultAdvancedSearchPurchase As clsResultAdvancedSearchPurchase
    Public m_InitScreenInfo As InitScreenInfo

    Dim m_clsNewGoodsReceiving As clsNewGoodsReceiving
    Dim dsGoodsReceiving As DataSet
    Dim m_dsHistoryDetail As DataSet
    Dim m_strFilteredIDs As String

    Dim m_dsForm As DataSet
    'Temporary
    Dim m_alItemMasterList As ArrayList
    ''' <summary>
    ''' ArrayList stores untyped Object items, so readers must cast each element.
    ''' </summary>
    Dim m_alGoodsReceivingField As ArrayList
    Dim m_alTxnList As ArrayList

    Dim m_alFieldList As ArrayList

    Dim m_PurchaseModuleConvertToInfoObj As PurchaseModuleConvertToInfo
    Dim m_strParam As String
    Dim m_intFormActivity As Integer

#End Region
End Class
