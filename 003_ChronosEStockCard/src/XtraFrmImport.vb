' Declares the controls, fixed file-type captions and working state of an import form built on a
' DevExpress XtraForm, together with its constructor and its disposal. Construction runs
' InitializeComponent, so the WithEvents control fields are only usable after the constructor
' returns. The private fields hold state for the form's lifetime: some are created with New as the
' form is built, while others stay Nothing until they are assigned. Disposal releases the
' components container first, then passes control to the base form.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, handlers can bind to them through Handles clauses, and
    ''' assigning a new instance to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents cmdFinish As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBack As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlSetting As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtImportPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblExportPath As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ofdImport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlTable As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lstboxTable As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents pnlColumn As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lvColumn As System.Windows.Forms.ListView
    Friend WithEvents cTextField As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTableField As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdMap As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcSetting As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblDelimiter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbxDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbxString As System.Windows.Forms.ComboBox
    Friend WithEvents pnlFileType As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lstboxFileType As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtExportPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdBrowseE As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sfdExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkErrorFile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblBanner As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' cbxColumn is a standalone editor, separate from mpnCcbxColumn below, which is a
    ''' RepositoryItemComboBox: the kind of editor definition a DevExpress grid uses for its cells.
    ''' </summary>
    Friend WithEvents cbxColumn As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents pnlSheet As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lstboxSheet As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents chkHeader As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcImport As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewImport As DevExpress.XtraGrid.Views.Grid.GridView

#Region "Constants"

    ''' <summary>
    ''' These captions are plain display text, so any comparison against them depends on the exact
    ''' spelling, including the bracketed extensions.
    ''' </summary>
    Private Const COMMA_SEPARATED_VALUE_DOS As String = "Comma Separated Value (Dos)"
    Private Const COMMA_SEPARATED_VALUE_WINDOWS As String = "Comma Separated Value (Windows)"
    Private Const CPM_FILE As String = "eStockCard File"
    Private Const EXCEL_FILE As String = "Excel File (*.xls)"
    Private Const TEXT_FILE As String = "Text File (*.txt)"
    Private Const TABSEPARATED_VALUE_DOS As String = "Tab Separated Value (Dos)"
    Private Const TABSEPARATED_VALUE_WINDOWS As String = "Tab Separated Value (Windows)"

#End Region


#Region "Variables"

    ''' <summary>
    ''' mpnArrTable and mpnAFieldName are declared without New, so they are Nothing until assigned
    ''' and must be checked before use.
    ''' </summary>
    Private mpnArrTable As ArrayList
    Private mpnICmd As Integer
    ''' <summary>
    ''' These two lists, the DataSet and the repository combo are created as the form is built, so
    ''' they are never Nothing, but they start empty.
    ''' </summary>
    Private mpnArrListColumn As New ArrayList()
    Private mpnArrListTextColumn As New ArrayList()
    Private mpnSDelimiter As String
    Private mpnSQualifier As String
    Private mpnSFilename As String
    Private mpnAFieldName As ArrayList
    Private mpnBRefreshRecord As Boolean
    Private mpnDstSource As New DataSet
    ''' <summary>
    ''' The DataView has no initializer, unlike the DataSet above it, so it is Nothing until one is
    ''' assigned.
    ''' </summary>
    Private mpnDvSource As DataView
    Private mpnCcbxColumn As New RepositoryItemComboBox
    ''' <summary>
    ''' The progress form starts as Nothing and so has to be created before it is shown or read.
    ''' </summary>
    Private XtrafrmProgress1 As XtrafrmProgress = Nothing

#End Region

#Region "Constructors"
    ''' <summary>
    ''' The control fields are only populated once InitializeComponent returns, so any setup that
    ''' touches them has to come after this call.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components is never touched when disposing is False or when
        ' no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This call runs on both paths, so the base form's cleanup happens whether or not the
        ' container was disposed.
        MyBase.Dispose(disposing)
    End Sub

End Class
