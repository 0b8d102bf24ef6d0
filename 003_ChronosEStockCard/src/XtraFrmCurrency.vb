' Designer-side declarations for a DevExpress currency form: it holds the grid lookup editor,
' layout items and delete button, plus form-level state fields, builds the controls in the
' constructor and releases the components container on dispose.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports eStocklib.dboperation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmCurrency

    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RepLkCurrency As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycExtendedLabel As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem

#Region "Decllaration"
    ''' <summary>
    ''' Field initializers run right after MyBase.New and before InitializeComponent, so this
    ''' translated text is fetched once per form instance.
    ''' </summary>
    Dim m_Action As String = Translations.Text(2312778)
    Dim m_CurrencyCode As String = String.Empty
    Dim _currencyrow As DataRow
    Dim _ds As DataSet
    Dim _IsClosed As Boolean = False
    ''' <summary>
    ''' Starts as an empty DataSet, while lstquery stays Nothing until something assigns it.
    ''' </summary>
    Dim odataset As New DataSet
    Dim lstquery As DataSet = Nothing

#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call, and components is Nothing when
        ' the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
