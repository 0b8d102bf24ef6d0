' A DevExpress form for designing stock-card labels: it declares the designer's layout items and
' working state, and a nested session class that exposes the program's global connection, company,
' user and layout padding under several names. Loading reads a label's OID from
' CPLABELLIBRARYFORMAT, fetches that blob, and deserializes it onto PCanvasLabel. Editing routes a
' clicked or deleted canvas item into SetDefPropeties or BindingDataToEdit, and editor changes
' flow back through the Commit… methods. Saving runs ValidateLabelDesign, then the parameterless
' SaveData, and CloseInit then clears the dirty flags and switches the form to edit mode so the
' next save updates the same label.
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
    Dim LabelDataRow As DataRow

    Dim LabelDS As New DataSet
    Dim LabelITemsDS As New DataSet
    Dim LabelPrinterDS As New DataSet

    Dim LabelNUM As Integer = 0
    Dim CursorPosDown As Long = 0
    Dim CursorPosAcross As Long = 0

    Private LineOffset As Integer
    Private CharWidth As Integer

    Private SettingPicture As Boolean = False

    Private PicPath As Image
    Private PrinterSelected As String = String.Empty
    Private PaperSelected As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the designer's component container only on an explicit Dispose, not from a
        ' finalizer, and only if the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Session, constants and joins the designer pieces read"

    ''' <summary>
    ''' The session as the designer's pieces read it under their names (g_User, oMainForm,
    ''' SessionInfo, gclsLogin, AppSetting): the program's one connection, company, user,
    ''' edition and layout padding, and the label designer's blob store.
    ''' </summary>
    Private NotInheritable Class DesignerSession
        ''' <summary>
        ''' ConnectionString, SqlCon and DBConnection all return the same g_DbConnection object, so
        ''' any of them yields the same connection settings.
        ''' </summary>
        Public ReadOnly Property ConnectionString As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property SqlCon As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property DBConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>
        ''' Returns g_CompanyID, as CompanyID does; PostEvent and DBTransaction below return the
        ''' same value.
        ''' </summary>
        Public ReadOnly Property CompanyCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>The company the label lookups are read for.</summary>
        Public ReadOnly Property PostEvent As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property DBTransaction As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property oUserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property EditionLimit As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
        End Property
        Public ReadOnly Property LayoutPadding As Integer
            Get
                Return gLayoutPadding
            End Get
        End Property
        ''' <summary>
        ''' Returns this same instance, so a chained read such as
        ''' oMainForm.oManagementForm.CompanyID resolves on one object.
        ''' </summary>
        Public ReadOnly Property oManagementForm As DesignerSession
            Get
                Return Me
            End Get
        End Property
        ''' <summary>The open designer, as the main window's management tools keep it.</summary>
        Public Property frmLabelDesigner As XtraFrmLabelDesigner

        ''' <summary>
        ''' Stores the stream through BlobStore on the global connection and returns the id that
        ''' later reads or DeleteBlob use.
        ''' </summary>
        Public Function CreateBlob(ByVal data As IO.Stream) As Long
            Return BlobStore.CreateBlob(g_DbConnection, data)
        End Function
        Public Function CreateImageBlob(ByVal picture As Image) As Long
            Return BlobStore.CreateImageBlob(g_DbConnection, picture)
        End Function
        Public Sub DeleteBlob(ByVal id As Long)
            BlobStore.DeleteBlob(g_DbConnection, id)
        End Sub

        ''' <summary>Hides a lookup's key and bookkeeping columns (…ID, ValueMember, orderseq).</summary>
        Public Sub HideSystemColumns(ByVal lookup As DevExpress.XtraEditors.LookUpEdit)
            ' Matching ignores case and only hides columns, never shows them again. For example
            ' "PaperID" and "intPictureOid" end in "id" and are hidden, and "Paid" is hidden for
            ' the same reason, while "PaperName" stays visible.
            For Each col As DevExpress.XtraEditors.Controls.LookUpColumnInfo In lookup.Properties.Columns
                If col.FieldName.EndsWith("ID", StringComparison.OrdinalIgnoreCase) OrElse _
                   String.Equals(col.FieldName, "ValueMember", StringComparison.OrdinalIgnoreCase) OrElse _
                   String.Equals(col.FieldName, "orderseq", StringComparison.OrdinalIgnoreCase) Then
                    col.Visible = False
                End If
            Next
        End Sub

        ''' <summary>The text as an SQL string literal.</summary>
        Public Function QuoteString(ByVal value As String) As String
            Return QuotedStr(value)
        End Function

        ''' <summary>Longest text the column takes; 0 when it has no limit or is unknown.</summary>
        Public Function GetFieldLengthInfo(ByVal fieldName As String, ByVal tableName As String) As Integer
            ' Opens its own connection for each call, so it does not take part in any transaction
            ' the caller holds.
            Using cn As New SqlClient.SqlConnection(g_DbConnection.DBConnectionString)
                cn.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @table AND COLUMN_NAME = @column", cn)
                    cmd.Parameters.AddWithValue("@table", tableName)
                    cmd.Parameters.AddWithValue("@column", fieldName)
                    Dim value As Object = cmd.ExecuteScalar()
                    ' SQL Server reports NULL for non-character columns and -1 for max-length
                    ' types; both give 0, as does a table or column that matches no row. The name
                    ' is not schema-qualified, so if it exists in two schemas, the first row
                    ' returned is used.
                    If value Is Nothing OrElse IsDBNull(value) OrElse CInt(value) < 0 Then Return 0
                    Return CInt(value)
                End Using
            End Using
        End Function

        Public Sub SaveXtraLayoutControlLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
            ' Layouts are stored per key, user and company, so one user's arrangement does not
            ' replace another's.
            UserLayoutFile.Save(layout, key, userID, companyID)
        End Sub
        Public Function LoadXtraLayoutControlLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
            ' Passes on Restore's result, so callers can keep the default layout when it reports
            ' False.
            Return UserLayoutFile.Restore(layout, key, userID, companyID)
        End Function
    End Class

    Private ReadOnly Property g_User As DesignerSession
        Get
            ' Each read of g_User, oMainForm, SessionInfo, gclsLogin or AppSetting builds a new
            ' DesignerSession; apart from frmLabelDesigner, every value is read from the globals.
            Return New DesignerSession
        End Get
    End Property
    Private ReadOnly Property oMainForm As DesignerSession
        Get
            Return New DesignerSession
        End Get
    End Property
    Private ReadOnly Property SessionInfo As DesignerSession
        Get
            Return New DesignerSession
        End Get
    End Property
    Private ReadOnly Property gclsLogin As DesignerSession
        Get
            Return New DesignerSession
        End Get
    End Property
    Private ReadOnly Property AppSetting As DesignerSession
        Get
            Return New DesignerSession
        End Get
    End Property

    ''' <summary>Table and columns of the label printer settings (tblLabelPrinterConfig) the design rows hold.</summary>
    Private NotInheritable Class xtdbLabelPrinter
        ''' <summary>
        ''' Column names used to read and write printer rows in the label printer DataSet.
        ''' </summary>
        Public Const TableName As String = "tblLabelPrinterConfig"
        Public Const Operation As String = "strOperation"
        Public Const LabelName As String = "strLabelName"
        Public Const PrinterName As String = "strPrinterName"
        Public Const ModifiedDate As String = "dtModifiedDate"
    End Class

    ''' <summary>The designer's modes as the label summary opens it (TableMode).</summary>
    Private NotInheritable Class XMode
        ''' <summary>
        ''' Mode holds one of these strings; CloseInit compares it with EditMode to decide whether a
        ''' save should become an update.
        ''' </summary>
        Public Const NewMode As String = "New"
        Public Const EditMode As String = "Modify"
        Public Const NewCopyMode As String = "Copy"
    End Class

    Private Const FORM_DESIGNMODE_QUERY As String = "QUERY"
    Private Const FORM_DESIGNMODE_EDIT As String = "EDIT"
    Private Const FORM_DESIGNMODE_NEW_DO As String = "NEW_DO"
    Private Const FORM_DESIGNMODE_NEW_NO_EDIT_LABEL As String = "NEW_NO_EDIT_LABEL"

    ''' <summary>Print items that are not data fields: free text, and the PO number picture.</summary>
    Private Const PI_MEMO As String = "Free Text"
    Private Const PI_Ponumber As String = "PO Number"

    ''' <summary>
    ''' Kept as text because it fills the font size editor directly.
    ''' </summary>
    Private Const DEFAULT_FONT_SIZE As String = "10"

    ''' <summary>Keys of a text box's stored settings.</summary>
    Private Const sprintItemProp As String = Global.Chronos.CPM.Controls.PTextBox.KEY_ITEMNAME
    ''' <summary>
    ''' These keys come from PTextBox, so the designer reads and writes a text box's settings under
    ''' the same keys the control uses.
    ''' </summary>
    Private Const sfontTypeProp As String = Global.Chronos.CPM.Controls.PTextBox.KEY_FONTNAME
    Private Const sFontSizeProp As String = Global.Chronos.CPM.Controls.PTextBox.KEY_FONTSIZE
    Private Const sNMCharLength As String = Global.Chronos.CPM.Controls.PTextBox.KEY_CHARACTERS
    Private Const sFreeTextProp As String = Global.Chronos.CPM.Controls.PTextBox.KEY_MEMO
    Private Const sOrientation As String = Global.Chronos.CPM.Controls.PTextBox.KEY_ORIENTATION

    ''' <summary>Makes the clicked item the selection and enables the editors for its kind.</summary>
    Private Sub SaveData(ByVal isTextBox As Boolean, ByVal sender As Object)
        ' Selected is reassigned only when it changes; a sender that is not a Control leaves the
        ' selection as it is but still reaches SetDefPropeties.
        If TypeOf sender Is Control AndAlso PCanvasLabel.Selected IsNot sender Then PCanvasLabel.Selected = CType(sender, Control)
        SetDefPropeties(isTextBox, sender)
    End Sub

    ''' <summary>Resets the designer to a blank label.</summary>
    Private Sub InitControls()
        InitLabelDesignControls()
    End Sub

    ''' <summary>Shows the selected item's settings in the editors.</summary>
    Private Sub ShowObjectProperty()
        ' A text box is bound with no mouse arguments; anything else, including no selection, goes
        ' to SetDefPropeties as a non-text item.
        If TypeOf PCanvasLabel.Selected Is Global.Chronos.CPM.Controls.PTextBox Then
            BindingDataToEdit(PCanvasLabel.Selected, Nothing)
        Else
            SetDefPropeties(False, PCanvasLabel.Selected)
        End If
    End Sub

    ''' <summary>Loads the saved canvas of the label named in txtLabelName.</summary>
    Private Sub InitLabelDB()
        ' Works in two steps: it looks up the label's ids on one connection, then reads the blob
        ' through BlobStore after that connection is closed.
        Using cn As New SqlClient.SqlConnection(g_DbConnection.DBConnectionString)
            cn.Open()
            ' The name is upper-cased on both sides, so matching ignores case; TOP 1 with no ORDER
            ' BY picks one row if the company has duplicate names.
            Using cmd As New SqlClient.SqlCommand("SELECT TOP 1 lngLabelOID, intPictureOid FROM CPLABELLIBRARYFORMAT WHERE UPPER(strName) = @name AND intCompanyID = @company", cn)
                cmd.Parameters.AddWithValue("@name", txtLabelName.Text.Trim.ToUpper)
                cmd.Parameters.AddWithValue("@company", g_CompanyID)
                Using rd As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    ' With no matching row or a NULL OID, Oid, PictOID and the canvas all stay as
                    ' they were.
                    If Not rd.Read() OrElse rd.IsDBNull(0) Then Exit Sub
                    Oid = Convert.ToInt64(rd(0))
                    ' PictOID is only overwritten when the row has a picture, so a NULL column
                    ' leaves any earlier value in place.
                    If Not rd.IsDBNull(1) Then PictOID = Convert.ToInt64(rd(1))
                End Using
            End Using
        End Using
        Dim data As Byte() = BlobStore.GetBlobData(g_DbConnection, Oid)
        ' A missing blob leaves the canvas unchanged even though Oid has already been updated.
        If data Is Nothing Then Exit Sub
        Using ms As New IO.MemoryStream(data)
            PCanvasLabel.Deserialize(ms)
        End Using
    End Sub

    ''' <summary>Papers of the chosen printer.</summary>
    Private Sub GetLocalMachinePrinterSize(ByVal printerName As String)
        GetPrinterPaper(printerName)
    End Sub

    Public Sub SelectDefaultPrinter(ByVal printerName As String)
        GetPrinterPaper(printerName)
    End Sub

    ''' <summary>True when the free-text editor can take a memo.</summary>
    Private Function CheckifDescriptionFieldIsExists() As Boolean
        Return MemoFreeText IsNot Nothing AndAlso MemoFreeText.Enabled
    End Function

    Private Function SaveValidationData() As Boolean
        ' ValidateLabelDesign returns 0 when the design is valid; any other result blocks the
        ' save.
        Return ValidateLabelDesign() = 0
    End Function

    ''' <summary>After a save: the label counts as saved, and a further save updates it.</summary>
    Private Sub CloseInit()
        ' Clears every modified flag so the form no longer treats the label as having unsaved
        ' changes.
        bDirtyRecord = False
        bObjectPropertyModified = False
        bCanvasModified = False
        m_PaperOrientationChange = False
        ' After the first save in New or Copy mode, a one-row table holding the label name becomes
        ' drEdit and Mode becomes EditMode. For example, saving a copy named "BOX-A" leaves
        ' drEdit("LabelName") = "BOX-A" and Mode = "Modify", so the next save updates that label.
        If Mode <> XMode.EditMode Then
            Dim saved As New DataTable
            saved.Columns.Add("LabelName")
            drEdit = saved.Rows.Add(txtLabelName.Text.Trim)
            Mode = XMode.EditMode
        End If
    End Sub

    ''' <summary>Saves the label (the designer's OK); True when it was saved.</summary>
    Private Function btnOK_Click() As Boolean
        ' Calls the parameterless SaveData overload, not SaveData(isTextBox, sender) above;
        ' overload resolution picks it by the number of arguments.
        Return SaveData()
    End Function

    Private Sub PopulateProdListToLookupEdit()
        GetLabelOperation()
    End Sub

    Private Sub PopulateDeliveryPrinterListToLookupEdit()
        ' The list is cleared first so that repeated calls do not add the local printers twice.
        cmbPrinter.Properties.Items.Clear()
        GetLocalMachinePrinterList(cmbPrinter)
    End Sub

    Private Sub PopulatePrintItemToLookupEdit()
        ' Common.GetString turns the operation lookup's value into the key whose print items are
        ' loaded.
        GetLabelPrintItem(Common.GetString(OperationLookupEdit.EditValue))
    End Sub

    ''' <summary>The print items of the chosen operation.</summary>
    Private Sub PopulateFormatInfoToAllControl(ByVal operation As String)
        GetLabelPrintItem(operation)
    End Sub

    Private Sub SetFontSizeObjectEnable(ByVal enable As Boolean)
        txtFontSize.Enabled = enable
    End Sub

    Private Sub UpdateFontTypeAndSizeChange()
        ' Commits the font before the size, so the size applies to the font just chosen.
        CommitFontChange()
        CommitSizeChange()
    End Sub

    Private Sub UpdateFontSizeChange()
        CommitSizeChange()
    End Sub

    Private Sub UpdateObjectAndData()
        CommitItemChange()
    End Sub

    Private Sub FreeTextOnChanged()
        ' Commits the character length before the memo text.
        CommitCharChange()
        CommitMemoChange()
    End Sub

    Private Sub ApplyFreeText()
        CommitMemoChange()
    End Sub

    Private Sub ApplyOrientation()
        CommitOrientationChange()
    End Sub

    ''' <summary>-1 when a field the label needs is missing (reported), else 0.</summary>
    Private Function CheckLabelLayout() As Integer
        ' CheckRequiredFields reports the missing field itself; this only turns its result into -1
        ' or 0.
        If Not CheckRequiredFields() Then Return -1
        Return 0
    End Function

    ''' <summary>A click on a placed item shows its settings.</summary>
    Private Sub LabelMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        BindingDataToEdit(sender, e)
    End Sub

    ''' <summary>An item deleted from the canvas leaves it, and the editors show no item.</summary>
    Private Sub LabelDeleted(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs the canvas's removal handling first, then clears the editors, then marks the canvas
        ' modified so the deletion counts as an unsaved change.
        PCanvasLabel_ControlRemoved(sender, e)
        SetDefPropeties(False, Nothing)
        bCanvasModified = True
    End Sub

#End Region

End Class
