' Declares the designer-managed half of a DevExpress user control: command buttons, three grids, a
' tab control with active, void and KIV pages, a few private data fields, and the disposal
' override. Because the controls are declared WithEvents, event handlers can attach to them
' through Handles clauses.
Imports System.Collections.Generic
Imports System.Security.Cryptography
Imports DevExpress.XtraPrinting
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraTab
Imports eStockCardCustomReport.clsCustomReportGeneratorComp
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Runtime.InteropServices
Imports DevExpress.Utils
Imports DevExpress.XtraExport


Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraPivotGrid


Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.Path
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Imports eStockCard.clsStartUp.clsCmnFunctions
Imports eStockCardCustomReport.clsCmnFunctions
Imports eStockCard.clsUse.clsDBAdminUtil


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserCtrlGeneralViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdCopy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridViewData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridCtrlData As DevExpress.XtraGrid.GridControl
    Friend WithEvents cmdModify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpCtrlData As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Each of the tab control's three pages is its own field, so code can reach a page directly
    ''' instead of indexing the control's page collection.
    ''' </summary>
    Friend WithEvents XtraTabCtrlViewer As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageActiveList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageVoidList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmdReuse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GrpCtrlVoidList As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridCtrlVoidItem As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewVoidItemList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XtraTabPageKIVList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridCtrlKIVItem As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewKIVItemList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdOpen As DevExpress.XtraEditors.SimpleButton

#Region "Form Variables"

    ''' <summary>
    ''' These fields start as Nothing. mstrOrderBy is a String, so it is Nothing rather than an
    ''' empty string until something assigns it.
    ''' </summary>
    Private mstrOrderBy As String
    Private mdsItemList As DataSet
    Private mdsHeaderList As DataSet
    Private mdsVoidedItemList As DataSet
    Private mrowData As DataRow
    Private XtrafrmProgress As XtrafrmProgress
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the call comes from a finalizer, where other managed objects
        ' must not be touched. components stays Nothing if the designer created no container,
        ' hence the null check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in every case, so the base control still releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
