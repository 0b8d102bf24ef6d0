Imports Chronos.CPM
Imports Chronos.eStockCard.clsCustomReport
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports Chronos.Lib
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Imports System.Xml.XPath
Imports System.Xml.Serialization


Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.BonusSkins

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MemoFreeTextitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbOrientationitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NMCharLengthitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtFontSizeitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdSetPicture As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdRemovePic As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents XtraScrollableControl2 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem

    Dim SelectedReport As String
    Dim DS As DataSet
    ''' <summary>
    ''' LabelDataRow is Nothing until assigned, so code reading it must come after that assignment.
    ''' </summary>
    Dim LabelDataRow As DataRow

    ''' <summary>
    ''' These three DataSets are created with the form and are never Nothing, unlike DS, which stays
    ''' Nothing until assigned.
    ''' </summary>
    Dim LabelDS As New DataSet
    Dim LabelITemsDS As New DataSet
    Dim LabelPrinterDS As New DataSet

    Dim LabelNUM As Integer = 0
    ''' <summary>
    ''' These are Long while LineOffset and CharWidth are Integer, so arithmetic that mixes them is
    ''' widened to Long.
    ''' </summary>
    Dim CursorPosDown As Long = 0
    Dim CursorPosAcross As Long = 0

    Private LineOffset As Integer
    Private CharWidth As Integer

    Private SettingPicture As Boolean = False

    ''' <summary>
    ''' This holds an Image object, not a file path, and is Nothing until a picture is set.
    ''' </summary>
    Private PicPath As Image
    ''' <summary>
    ''' These start as String.Empty rather than Nothing, so comparisons and Length checks on them
    ''' work before any printer or paper is chosen.
    ''' </summary>
    Private PrinterSelected As String = String.Empty
    Private PaperSelected As String = String.Empty

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent runs, so any setup that touches
    ''' controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; during finalization other managed
        ' objects may already be gone. The container stays Nothing when the designer adds no
        ' components that need it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whether or not the component container existed or
        ' disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
