' Part of the currency form: a shared entry point opens the form modally on the
' currency-conversion table with a lookup row pre-focused, then checks the rate again once the
' dialog closes. The caller hands the mode, table name, focused row and dataset to the form
' through properties backed by private fields, all set before ShowDialog. Duplicate checks query
' the database for the currency master table, by description or by code, within the current
' branch. A grid check walks the conversion rows for blank required cells. Every check returns a
' CheckStatus value, and FoundDuplicate also signals a blank cell.
Imports Chronos.SDK.ActiveX.VBCode.VBCode
Imports Chronos.SDK.ActiveX.VBCode
Imports Chronos.SDK.ActiveX
Imports System.Data.SqlClient
Imports DevExpress.XtraNavBar
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports System.Data
Imports System.Globalization.DateTimeFormatInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.LookAndFeel.UserLookAndFeel
Imports DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
Imports System.Math
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraCharts.ChartTitle
Imports DevExpress.XtraGrid.GridControl
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.ServiceProcess
Imports System.Net.NetworkInformation
Imports System.Environment
Imports System.MidpointRounding
Imports System.DateTime
Imports DevExpress.XtraEditors.Controls
Imports System.Globalization.CultureInfo
Imports HTS.SDK
Partial Public Class XtraFrmCurrency
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    ''' <summary>
    ''' Backing fields for the public properties below, filled by the caller before the form is
    ''' shown.
    ''' </summary>
    Private m_TableMode As String
    Private m_TableName As String
    Private m_FocusedRow As DataRow
    Private m_OriginalDs As DataSet

#End Region

#Region "Methods"
    ''' <summary>
    ''' Opens the conversion editor for one currency and blocks until it closes, then re-validates
    ''' that a rate into the base currency exists for today. If none does, it shows an error but
    ''' does not throw or return a status, so callers cannot tell the outcome from this method.
    ''' </summary>
    Public Shared Sub AddCurrencyOnFly(ByVal FromCurrency As String)
        Dim LCurrency As clsCurrency
        Dim LCurrencyDate() As DataRow
        Dim l_fmCurrency As XtraFrmCurrency
        Dim l_dtsCurrency As DataSet
        Dim l_drwCurrency As DataRow = Nothing

        ' The mode string is passed through unchanged to the form's TableMode property.
        Dim l_TableMode As String = cboCurrencyConvert
        l_dtsCurrency = New DataSet()
        ' The lookup dataset is shared with the form through OriginalDs, so it must stay alive
        ' until ShowDialog returns.
        l_dtsCurrency = LookupCurrencyConvert(AppSetting.DBConnect)

        ' The filter is the prefix, then the currency escaped by getSQLText, then a closing
        ' apostrophe, so a quote inside FromCurrency cannot break the expression. Only the first
        ' matching row is used; with no match FocusedRow stays Nothing.
        LCurrencyDate = l_dtsCurrency.Tables(0).Select(cboCurrencyConvertFirst + getSQLText(FromCurrency) + Global.Microsoft.VisualBasic.ChrW(39))
        If LCurrencyDate.Length > 0 Then
            l_drwCurrency = LCurrencyDate(0)
        End If

        ' TableMode, FocusedRow, TableName and OriginalDs are all assigned before ShowDialog, so
        ' they are already in place when the modal form opens.
        l_fmCurrency = New XtraFrmCurrency
        l_fmCurrency.StartPosition = FormStartPosition.CenterScreen
        l_fmCurrency.TableMode = l_TableMode
        l_fmCurrency.FocusedRow = l_drwCurrency
        l_fmCurrency.TableName = "fin_currency_convert"
        l_fmCurrency.OriginalDs = l_dtsCurrency
        l_fmCurrency.ShowDialog()
        ' Disposed only after the dialog returns, because the form holds the same dataset through
        ' OriginalDs.
        l_dtsCurrency.Dispose()


        'Validate Currency Rate Again
        LCurrency = New clsCurrency(AppSetting.DBConnect)
        ' The rate into the base currency, in the company's rates (IsCurrencyDefined takes the
        ' target currency before the company).
        If LCurrency.IsCurrencyDefined(FromCurrency, g_BaseCurrency, AppSetting.CompCode, Now.Date, Now.Date.AddDays(1)) = False Then
            'Currency Not Defined
            XtraMessageBox.Show(l_fmCurrency.LookAndFeel, MessageBoxPrefix & "Currency '" & FromCurrency & "' not defined in Company " & AppSetting.CompCode & ". Transaction is fail.", _
                                My.Resources.Msg_Title_INFO, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The form is disposed only after the possible error message, because that message box
        ' borrows the form's LookAndFeel.
        l_fmCurrency.Dispose()
        l_fmCurrency = Nothing
    End Sub
#End Region

#Region "Properties"
    Public Property TableMode() As String
        Get
            Return m_TableMode
        End Get
        Set(ByVal Value As String)
            m_TableMode = Value
        End Set
    End Property

    Public Property TableName() As String
        Get
            Return m_TableName
        End Get
        Set(ByVal Value As String)
            m_TableName = Value
        End Set
    End Property

    ''' <summary>
    ''' Closing the form ends the modal ShowDialog call in AddCurrencyOnFly, which then runs its
    ''' rate check.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Public Property OriginalDs() As DataSet
        Get
            Return m_OriginalDs
        End Get
        Set(ByVal Value As DataSet)
            m_OriginalDs = Value
        End Set
    End Property

    Public Property FocusedRow() As DataRow
        Get
            Return m_FocusedRow
        End Get
        Set(ByVal Value As DataRow)
            m_FocusedRow = Value
        End Set
    End Property
#End Region

    Private Sub sbCustomization_onClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        ' The Tag is set to the form name before the layout customization call, which also
        ' receives that name directly.
        LayoutControlCurrency.Tag = Me.Name
        callLayoutControl(LayoutControlCurrency, sbCustomization, Me.Name)
    End Sub

    ''' <summary>
    ''' Looks for an existing master record with the same trimmed description in the current branch.
    ''' The query runs only when TableName equals cboCurrencyMaster.
    ''' </summary>
    Private Function checkDuplicate() As Integer
        If m_TableName = cboCurrencyMaster Then
            Dim l_dtsDuplicate As New DataSet
            Dim l_daDuplicate As New SqlDataAdapter
            l_daDuplicate.SelectCommand = New SqlCommand
            ' The shared connection is opened explicitly here. Both result branches close it again
            ' and dispose the adapter before returning.
            AppSetting.DBConnect.OpenDB()
            l_daDuplicate.SelectCommand.Connection = AppSetting.DBConnect.DBConnection
            l_daDuplicate.SelectCommand.CommandType = CommandType.Text
            ' The SQL is built by concatenation: first key part, the escaped description, second
            ' key part, the branch code, then a closing apostrophe. Escaping depends entirely on
            ' getSQLText.
            l_daDuplicate.SelectCommand.CommandText = strcboItemCategoryDuplicateKey1 & getSQLText(txtdesc.Text.Trim) & strcboItemCategoryDuplicateKey2 & AppSetting.BranchCode & Global.Microsoft.VisualBasic.ChrW(39)
            l_daDuplicate.Fill(l_dtsDuplicate)
            ' Any returned row counts as a duplicate; the number of rows makes no difference.
            If l_dtsDuplicate.Tables(0).Rows.Count > 0 Then
                l_daDuplicate.Dispose()
                AppSetting.DBConnect.CloseDB()
                Return CheckStatus.FoundDuplicate
            Else
                l_daDuplicate.Dispose()
                AppSetting.DBConnect.CloseDB()
                Return CheckStatus.NoDuplicate
            End If
        End If
    End Function

    ''' <summary>
    ''' Same pattern as checkDuplicate, but it matches on the trimmed code text instead of the
    ''' description.
    ''' </summary>
    Private Function checkDuplicateMissingcode() As Integer
        Dim l_dtsDuplicate As New DataSet
        Dim l_daDuplicate As New SqlDataAdapter
        l_daDuplicate.SelectCommand = New SqlCommand
        AppSetting.DBConnect.OpenDB()
        l_daDuplicate.SelectCommand.Connection = AppSetting.DBConnect.DBConnection
        l_daDuplicate.SelectCommand.CommandType = CommandType.Text
        ' The command text is assigned only for the currency master table; the connection setup
        ' above runs for every table.
        If m_TableName = cboCurrencyMaster Then

            l_daDuplicate.SelectCommand.CommandText = strcboItemDefinitionNoDuplicateKey1 & getSQLText(txtCode.Text.Trim) & strcboCurrencyMasterDuplicateKey3 & AppSetting.BranchCode & Global.Microsoft.VisualBasic.ChrW(39)
        End If
        l_daDuplicate.Fill(l_dtsDuplicate)
        If l_dtsDuplicate.Tables(0).Rows.Count > 0 Then
            l_daDuplicate.Dispose()
            AppSetting.DBConnect.CloseDB()
            Return CheckStatus.FoundDuplicate
        Else
            l_daDuplicate.Dispose()
            AppSetting.DBConnect.CloseDB()
            Return CheckStatus.NoDuplicate
        End If
    End Function

    ''' <summary>
    ''' Validates each conversion row in grid order and stops at the first blank required cell. It
    ''' shows a message and focuses that cell so the user lands on it. With zero rows the loop is
    ''' skipped and the method returns NoDuplicate.
    ''' </summary>
    Private Function checkGridviewZero() As Integer
        Dim l_rowCount As Integer
        For l_rowCount = 0 To Me.GridViewCurrencyConvert.RowCount - 1
            ' Cells are compared through ToString against the empty string. A value that renders
            ' as empty text fails the check the same way as a missing code.
            If Me.GridViewCurrencyConvert.GetRowCellValue(l_rowCount, cboCurrencyConvertGridViewNameCode).ToString() = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, "Line " & (l_rowCount + 1) & " The Currency Code can't be empty, please check again!", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.GridViewCurrencyConvert.FocusedRowHandle = l_rowCount
                Me.GridViewCurrencyConvert.FocusedColumn = Me.GridViewCurrencyConvert.Columns(cboCurrencyConvertGridViewNameCode)
                ' FoundDuplicate is reused here to mean a blank field, so callers treat both
                ' outcomes the same way.
                Return CheckStatus.FoundDuplicate
            End If
            If Me.GridViewCurrencyConvert.GetRowCellValue(l_rowCount, cboCurrencyConvertGridViewDescriptionCode).ToString() = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, "Line " & (l_rowCount + 1) & " The Description Code can't be empty, please check again!", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.GridViewCurrencyConvert.FocusedRowHandle = l_rowCount
                Me.GridViewCurrencyConvert.FocusedColumn = Me.GridViewCurrencyConvert.Columns(cboCurrencyConvertGridViewDescriptionCode)
                Return CheckStatus.FoundDuplicate

            End If
            If Me.GridViewCurrencyConvert.GetRowCellValue(l_rowCount, cboCurrencyConvertGridViewHBKLCode).ToString() = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, "Line " & (l_rowCount + 1) & " The HBKL Code can't be empty, please check again!", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.GridViewCurrencyConvert.FocusedRowHandle = l_rowCount
                Me.GridViewCurrencyConvert.FocusedColumn = Me.GridViewCurrencyConvert.Columns(cboCurrencyConvertGridViewHBKLCode)
                Return CheckStatus.FoundDuplicate
            End If
            ' This check covers the From Date column, using the same empty-string test as the text
            ' columns.
            If Me.GridViewCurrencyConvert.GetRowCellValue(l_rowCount, cboCurrencyConvertGridViewFromCode).ToString() = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, "Line " & (l_rowCount + 1) & " The From Date can't be empty, please check again!", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.GridViewCurrencyConvert.FocusedRowHandle = l_rowCount
                Me.GridViewCurrencyConvert.FocusedColumn = Me.GridViewCurrencyConvert.Columns(cboCurrencyConvertGridViewFromCode)
                Return CheckStatus.FoundDuplicate
            End If
            If Me.GridViewCurrencyConvert.GetRowCellValue(l_rowCount, cboCurrencyConvertGridViewCmbLKPVCto).ToString() = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, "Line " & (l_rowCount + 1) & " The Transfer Rates can't be empty, please check again!", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.GridViewCurrencyConvert.FocusedRowHandle = l_rowCount
                Me.GridViewCurrencyConvert.FocusedColumn = Me.GridViewCurrencyConvert.Columns(cboCurrencyConvertGridViewCmbLKPVCto)
                Return CheckStatus.FoundDuplicate
            End If

        Next
        ' Reached only when every row has all five cells non-empty.
        Return CheckStatus.NoDuplicate

    End Function


End Class
