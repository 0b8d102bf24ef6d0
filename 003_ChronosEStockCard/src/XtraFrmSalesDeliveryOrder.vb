' Declares part of a designer-generated DevExpress XtraForm, holding layout, date, grid-column and
' button-edit controls beside private DataSet, DataTable, ArrayList and info-object fields; this
' part has no methods, so it sets up no data flow or call order.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause bound to them follows reassignment,
    ''' so assigning a new control moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents lycItemMultipleServices As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents dtDeliveryDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

    Private dsGetID As DataSet
    Private dsSDO As DataSet
    ''' <summary>
    ''' Unlike the other DataSet fields, this one is Public, so code outside the form can read or
    ''' replace it.
    ''' </summary>
    Public m_dsSalesDeliveryOrderDetail As DataSet
    Private dsCustomer As DataSet
    Private dsSalesPerson As DataSet
    Private dsSDOList As DataSet
    Private dsNewSDO As DataSet
    Private dsCustInfo As DataSet
    Private iGridRowIndex As Integer
    Private strGblTxnNo As String
    Private sTxnType As String
    Private arlTxnList As DataTable

    Private m_InfoConvertTo As SalesModuleConvertToInfo

    Private m_ResultSearch As clsResultAdvancedSearchSales
    Public m_InitScreenInfo As InitScreenInfo
    Private m_NewSaleDeliveryOrder As clsNewSalesDeliveryOrder
    Private dsInfoForTransaction As DataSet

    Private dsSDOForCopy As DataSet

    Private arrCBColName As ArrayList

    ''' <summary>
    ''' This field has the same type as m_InfoConvertTo but is a separate field, so setting one
    ''' leaves the other unchanged.
    ''' </summary>
    Private m_SalesInfoConvertTo As SalesModuleConvertToInfo

    Private strDocType As String
    Private intSubTxnType As Integer

End Class
