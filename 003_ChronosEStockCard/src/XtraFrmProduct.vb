' Part of a DevExpress form class: it releases the form's designer component container on
' disposal, and declares the form's labels, combo boxes, text box and button plus form-level state
' such as an item id string, a clsItemMaster object and several DataSets.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports Chronos.EStockCard.clsMasterSetup
Imports Chronos.EStockCard.clsReportingLocation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit dispose (disposing True) releases the container, and the Nothing check
        ' covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in both cases, after the container has been released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbItemType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdFillUOM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtSupplierPartNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbDefOUTUOM As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit

    ''' <summary>
    ''' Class-level Dim fields are Private, and reference fields start as Nothing.
    ''' </summary>
    Dim msItem_id As String
    Private objItemMasterData As clsItemMaster
    Dim dsActiveProductData As DataSet
    Dim dsUOMInfo As DataSet
    Dim dsItemPhotoInfo As DataSet
    Dim drItemPhotoInfo As DataRow
    Dim dstblUOMMatrix As DataSet
    ''' <summary>
    ''' Boolean and Integer fields here start as False and 0 until assigned.
    ''' </summary>
    Dim blnnewItemIsClick As Boolean
    Dim dsItemLevelBaseUOM As DataSet
    Dim dsItemBaseUOM As DataSet
    Dim iRedifineMenuID As Integer

    Dim dstblMappingModule As DataSet
    Dim dstblMappingItemMaster As DataSet
    Dim iCrudeTableID As Integer

    Dim blnCalledMe As Boolean
    Dim It_ID As Integer
    Dim dstblItemRequired As DataSet
End Class
