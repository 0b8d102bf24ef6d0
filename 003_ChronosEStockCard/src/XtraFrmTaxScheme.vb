' A DevExpress form for editing one tax scheme, laid out in a layout control with a code box, a
' description memo, a value box, save and close buttons, and fifteen reserve_col editors of mixed
' types. Private fields hold per-form state: a primary key and result string that start empty, a
' selected DataRow and a customisation DataSet that start as Nothing, a first-run flag, and a
' DataSet created up front. The constructor builds the controls through InitializeComponent, and
' Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmTaxScheme
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtDesc As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlTaxScheme As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldesc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpBox As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ToolTipGeneral As DevExpress.Utils.ToolTipController
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' reserve_col1 through reserve_col8 are all TextEdit controls; each has its own layout item.
    ''' </summary>
    Friend WithEvents reserve_col1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reserve_col7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The later reserve columns vary by editor type: 13 and 14 are SpinEdits, 11 and 12 are
    ''' DateEdits, 9 and 10 are CheckEdits, and 15 is a MemoEdit.
    ''' </summary>
    Friend WithEvents reserve_col14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents reserve_col13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents reserve_col12 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents reserve_col11 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents reserve_col10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents reserve_col9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents reserve_col15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reserve_col8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' txtValue is shown in the layout through lycValue rather than a LayoutControlItem-numbered
    ''' item.
    ''' </summary>
    Friend WithEvents txtValue As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycValue As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Dim fields at class level are Private. This one starts as String.Empty rather than Nothing,
    ''' so reading it before assignment gives an empty string.
    ''' </summary>
    Dim conResult As String = String.Empty
    ''' <summary>
    ''' PrimeKey also starts empty, so code reading it before a key is set sees "" rather than
    ''' Nothing.
    ''' </summary>
    Dim PrimeKey As String = String.Empty
    ''' <summary>
    ''' This DataRow has no initializer, so it is Nothing until assigned, and any use must check for
    ''' that first.
    ''' </summary>
    Dim AddNewTaxSchemeSelected As DataRow
    ''' <summary>
    ''' DsCustomizeData likewise stays Nothing until assigned.
    ''' </summary>
    Dim DsCustomizeData As DataSet
    Dim Isfirst As Boolean = False

    ''' <summary>
    ''' Unlike DsCustomizeData, this DataSet is created when the form is constructed, so it is never
    ''' Nothing at the start.
    ''' </summary>
    Dim DtCombodata_TaxScheme As DataSet = New DataSet

    ''' <summary>
    ''' Calling InitializeComponent here gives the WithEvents fields their controls; before that
    ''' they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, and components may be Nothing when
        ' nothing was added to the container, so both are checked.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If, so the form releases its own resources on every path.
        MyBase.Dispose(disposing)
    End Sub
End Class
