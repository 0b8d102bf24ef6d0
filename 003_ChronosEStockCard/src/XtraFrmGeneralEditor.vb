' Declares the designer half of a DevExpress editor form. It holds a code text box, a description
' memo, save and close buttons, and fifteen reserve_col editors of text, check, date, spin and
' memo kinds, each placed by a layout item inside one LayoutControl. Dispose releases the
' designer's component container before the base form tears down its controls. Private fields for
' a data row, datasets, a new-row flag and two strings close the class.
Option Strict On
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmGeneralEditor
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed cleanup runs only when disposing is True, meaning an explicit Dispose call
        ' rather than finalization. The null check covers a form whose designer added no container
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its handle and child controls even
        ' when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtDesc As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Hosts every editor below. Each LayoutControlItem wraps one control, and the EmptySpaceItems
    ''' only pad the layout, so moving a control means editing its item rather than the control's
    ''' position.
    ''' </summary>
    Friend WithEvents LayoutControlGeneralEditor As DevExpress.XtraLayout.LayoutControl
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
    ''' <summary>
    ''' One controller supplies tooltips for the controls that point to it, instead of each control
    ''' keeping its own.
    ''' </summary>
    Friend WithEvents ToolTipGeneral As DevExpress.Utils.ToolTipController
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' reserve_col1 through reserve_col8 are plain text editors. Their type decides how values are
    ''' typed in and read back.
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
    ''' The remaining reserve_col editors differ by kind: 13 and 14 are numeric spinners, 11 and 12
    ''' are date pickers, 9 and 10 are checkboxes, and 15 is a multi-line memo.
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
    ''' Not initialised here, so both strings start as Nothing until other code in this class
    ''' assigns them.
    ''' </summary>
    Private mDesc As String
    Private mid As String

    ''' <summary>
    ''' The DataRow and both DataSet references default to Nothing, and newRow defaults to False.
    ''' Code reading them must run after they have been assigned.
    ''' </summary>
    Private row As DataRow
    Private grid As DataSet
    Private newRow As Boolean
    Private dsMasterPref As DataSet
End Class
