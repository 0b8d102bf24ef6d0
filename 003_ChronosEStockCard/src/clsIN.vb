' Reads opening stock from an Excel workbook into a DataSet, and holds the shared names, formats
' and session lookups used by the import and the postings. GetInventoryDsFromExcel asks the user
' for a file and checks its extension. It then builds a four-column table and hands it to
' GetExcelContents. GetExcelContents opens the workbook through OLE DB, insists on a Sheet1
' worksheet, reads five fixed header columns and appends the rows that hold positive stock.
' Failures are shown in DevExpress message boxes and reported as False or Nothing instead of being
' thrown. The nested classes and constants only hold column names and flag values, and the
' read-only properties pass session globals through.
Partial Public Class clsIN
    Sub New()
    End Sub

#Region "Get Excel Contents"

    ''' <summary>
    ''' Appends Sheet1 rows to ds.Tables(0) and returns True. The caller must supply a first table
    ''' whose columns 0 to 3 take code, name, a Double stock value and note. It returns False after
    ''' a message on a wrong extension, a missing Sheet1 or any exception.
    ''' </summary>
    Public Shared Function GetExcelContents(ByRef look As DevExpress.LookAndFeel.UserLookAndFeel, ByRef ds As DataSet, ByVal strFileName As String) As Boolean
        Dim myExCon As System.Data.OleDb.OleDbConnection = Nothing
        Try
            ' Extension keeps its dot and its case, e.g. "stock.xlsx" gives ".xlsx", which matches
            ' only after ToUpper.
            Dim strExt As String = My.Computer.FileSystem.GetFileInfo(strFileName).Extension
            Dim strConnection As String = String.Empty
            Select Case strExt.ToUpper.Trim
                Case ".XLS"
                    ' Jet provider for the older format; HDR=Yes takes the first row as column
                    ' names and IMEX=1 reads mixed-type columns as text.
                    strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"";" & "Data Source=" & strFileName
                Case ".XLSX"
                    ' ACE provider for the newer format; if it is not installed, Open throws and
                    ' the Catch reports it.
                    strConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Extended Properties=""Excel 12.0;HDR=Yes;IMEX=1"";" & "Data Source=" & strFileName
                Case Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(look, "File extension is not correct. It must be .XLS or .XLSX", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
            End Select
            myExCon = New System.Data.OleDb.OleDbConnection(strConnection)
            myExCon.Open()
            ' The Tables schema lists worksheets and named ranges by TABLE_NAME, which is needed
            ' before the fixed SELECT can run against Sheet1.
            Dim dt As DataTable = myExCon.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, Nothing)
            Dim TableName As String
            Dim IsDefined As Boolean = False
            For i As Integer = 0 To dt.Rows.Count - 1
                TableName = dt.Rows(i).Item("TABLE_NAME").ToString.Trim
                ' Prefix test in upper case, so "Sheet1$" and names such as "Sheet1$Print_Area"
                ' both count as present.
                If TableName.ToUpper.StartsWith("SHEET1$") Then
                    IsDefined = True
                    Exit For
                End If
            Next
            If Not IsDefined Then
                DevExpress.XtraEditors.XtraMessageBox.Show(look, "Hình như file Excel của bạn đã bị thay đổi Sheet1. Vui lòng dùng Template để nạp kho.", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                myExCon.Close()
                Return False
            End If

            ' The adapter gets the connection string rather than myExCon, so it opens its own
            ' connection. Columns are chosen by header text, so a renamed header makes Fill throw
            ' and lands in the Catch.
            Dim xda As New System.Data.OleDb.OleDbDataAdapter("Select [Mã NVL Thành phẩm],[Tên NVL Thành phẩm],[Tồn cuối ngày],[Hệ số],[Ghi chú] From [Sheet1$]", strConnection)
            Dim myDSExcel As New DataSet
            xda.Fill(myDSExcel)
            Dim itemCode As String = String.Empty
            Dim newRow As DataRow = Nothing
            Dim r As Boolean = False
            ' Source column positions follow the SELECT order: 0 code, 1 name, 2 stock, 3
            ' coefficient, 4 note.
            For i As Integer = 0 To myDSExcel.Tables(0).Rows.Count - 1
                Dim openStock As Double = Common.GetDouble(myDSExcel.Tables(0).Rows(i).Item(2))
                ' Stock values that come back as 0 or less add no row, e.g. a line with 0 or -5 is
                ' dropped.
                If openStock <= 0 Then Continue For
                newRow = ds.Tables(0).NewRow
                newRow.Item(0) = Common.GetString(myDSExcel.Tables(0).Rows(i).Item(0)).Trim
                newRow.Item(1) = Common.GetString(myDSExcel.Tables(0).Rows(i).Item(1)).Trim
                newRow.Item(2) = Common.GetDouble(myDSExcel.Tables(0).Rows(i).Item(2))
                ' The note lands in target column 3; the source coefficient column (position 3) is
                ' selected but not copied.
                newRow.Item(3) = Common.GetString(myDSExcel.Tables(0).Rows(i).Item(4)).Trim
                ds.Tables(0).Rows.Add(newRow)
            Next

            myExCon.Close()
        Catch ex As System.Exception
            ' On the error path the connection is disposed here; on the normal paths it is only
            ' closed.
            If myExCon IsNot Nothing Then myExCon.Dispose()
            DevExpress.XtraEditors.XtraMessageBox.Show(look, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns the loaded DataSet with its changes accepted. It returns Nothing when the dialog is
    ''' cancelled, the extension is not an Excel one, or reading fails.
    ''' </summary>
    Public Shared Function GetInventoryDsFromExcel(ByRef Look As DevExpress.LookAndFeel.UserLookAndFeel) As DataSet
        Dim ds As New DataSet
        Dim dlg As New System.Windows.Forms.OpenFileDialog
        dlg.Title = "Chọn file Excel để nhập tồn đầu"
        dlg.Multiselect = False
        Dim result As DialogResult = dlg.ShowDialog
        ' Cancelling returns Nothing without any message.
        If result <> DialogResult.OK Then Return Nothing
        Dim FileName As String = String.Empty
        Try
            If dlg.FileName.Trim <> String.Empty Then
                ' The same extension test GetExcelContents makes, but here it stops before the
                ' table is built.
                If My.Computer.FileSystem.GetFileInfo(dlg.FileName).Extension.Trim.ToUpper = ".XLSX" Or _
                    My.Computer.FileSystem.GetFileInfo(dlg.FileName).Extension.Trim.ToUpper = ".XLS" Then
                    FileName = dlg.FileName.Trim
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Look, "File không đúng định dạng, bạn phải chọn file Excel để nhập tồn đầu.", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ds = Nothing
                    Return ds
                End If
            End If
        Catch ex As UnauthorizedAccessException
            DevExpress.XtraEditors.XtraMessageBox.Show(Look, My.Resources.Msg_COM_ACCESS_DENIED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dlg.Dispose()
        End Try
        ' Layout GetExcelContents fills by position: Code, Name, OpenStock as Double, Note.
        Dim myds As New DataSet
        myds.Tables.Add("Data")
        myds.Tables(0).Columns.Add("Code")
        myds.Tables(0).Columns.Add("Name")
        myds.Tables(0).Columns.Add("OpenStock", GetType(Double))
        myds.Tables(0).Columns.Add("Note")
        If GetExcelContents(Look, myds, FileName) Then
            ' AcceptChanges marks every imported row Unchanged, so only later edits show up as
            ' pending changes.
            myds.AcceptChanges()
            Return myds
        End If
        ' Shown on any False result, in addition to the message GetExcelContents has already
        ' shown.
        DevExpress.XtraEditors.XtraMessageBox.Show(Look, "Có lỗi trong quá trình đọc file excel. Vui lòng xem lại file đính kèm và thử lại.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Return Nothing
    End Function

#End Region

#Region "Names the postings and the import use"
    ''' <summary>Quoted SQL text value: 'O''Neil' for O'Neil.</summary>
    Private Shared Function SQLs(ByVal value As String) As String
        Return QuotedStr(value)
    End Function

    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function SafeSqlLiteral(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Seconds the average-cost update may run.</summary>
    Private Shared ReadOnly Property TIMEOUT_VALUE As Integer
        Get
            ' Read from the global at each access, so a changed g_CommandTimeout applies to the
            ' next command.
            Return g_CommandTimeout
        End Get
    End Property

    ''' <summary>The company whose container costs are updated: the logged-in company.</summary>
    Private Shared ReadOnly Property CompanyId As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>Alert quantity text that means "no limit".</summary>
    Private Const C_NOLIMIT As String = "NOLIMIT"

    ''' <summary>Option (OptionDescp) whose OptionSelection names a serial number to store beside.</summary>
    Private Const cOPTION_USE_SERIALNO_SEARCHLOCATION As String = "UseSerialNoSearchLocation"

    ''' <summary>Date format of the dates written into the SQL text.</summary>
    Private Const gc_ShortDateFormat As String = "yyyy-MM-dd"

    ''' <summary>Names InsertINTransactionBySerialNo reads: the location rows (as ValidateLoc leaves them), the sequences and the option columns.</summary>
    Private Const VI_INTRANS_DT As String = "SearchResults"
    Private Const VC_LOCATION_CODE As String = "LocationCode"
    Private Const VC_MATERIAL_NO As String = "SerialNo"
    Private Const VC_ITEMCODE As String = "ItemCode"
    Private Const VC_ITEMUOM As String = "ItemUOM"
    Private Const VC_KEY_VALUE As String = "Value"
    Private Const VD_TXN_NO As String = "TXN"
    Private Const VD_INTRANS_SEQNO As String = "INV"

    ''' <summary>The edition's transaction limit, counted by the import (the edition limit of the session).</summary>
    Private Shared ReadOnly Property g_clsLicense As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>
    ''' True when the session's edition limits transactions, read from the same object g_clsLicense
    ''' returns.
    ''' </summary>
    Private Shared ReadOnly Property g_bIsTransactionLimit As Boolean
        Get
            Return g_ProductArray.IsTransactionLimit
        End Get
    End Property

    ''' <summary>The connection the import checks codes on: the session's.</summary>
    Private Shared ReadOnly Property g_dbop As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The logged-in user, who owns the imported stock.</summary>
    Private Shared ReadOnly Property g_clsLogin As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' Despite its prefix, this is an Integer and gives the same value as CompanyId.
    ''' </summary>
    Private Shared ReadOnly Property g_strCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>Folder of the import's log of rejected lines (IN_*.txt).</summary>
    Private Shared ReadOnly Property g_DelFilePath As String
        Get
            ' Temp folder with its trailing separator removed, e.g. "C:\Temp\" gives "C:\Temp", so
            ' a path built from it must add its own separator.
            Return IO.Path.GetTempPath.TrimEnd("\"c, "/"c)
        End Get
    End Property

    ''' <summary>Date formats of the values written into the SQL text.</summary>
    Public NotInheritable Class FormatString
        ''' <summary>
        ''' Same pattern as gc_ShortDateFormat; DateTimeFormat adds a 24-hour time.
        ''' </summary>
        Public Const DateFormat As String = "yyyy-MM-dd"
        Public Const DateTimeFormat As String = "yyyy-MM-dd HH:mm:ss"
    End Class

    ''' <summary>Stock-table columns and flag values UpdateStockTable writes.</summary>
    Public NotInheritable Class DBField
        ''' <summary>
        ''' Flag columns among these are written with yesString or noString.
        ''' </summary>
        Public Const bSet_Fld As String = "SetItem"
        Public Const bItemCon_Fld As String = "ItemCon"
        Public Const bSalesWas_Fld As String = "SalesWas"
        Public Const sLastModified_Fld As String = "LastModified"
        Public Const sExpiryinDays_Fld As String = "ExpiryDays"
        Public Const sExpiry_Fld As String = "Expiry"
        Public Const yesString As String = "Y"
        Public Const noString As String = "N"
    End Class

    ''' <summary>Columns of the additional-information rows (Field, Type, Value) and their flag values.</summary>
    Private NotInheritable Class clsUtilPublic
        Public NotInheritable Class CommentField
            Public Const FieldCode As String = "Field"
            Public Const FieldValue As String = "Value"
            Public Const ControlType As String = "Type"
            ''' <summary>
            ''' Comment_fld names the same column as FieldCode.
            ''' </summary>
            Public Const Comment_fld As String = "Field"
        End Class
        Public NotInheritable Class BooleanField
            Public Const YesValue As String = "Y"
        End Class
        Public NotInheritable Class CommentItem
            Public Const KIV_ITEM As String = "KIV"
        End Class
    End Class

    ''' <summary>Item master columns UpdateStockTable reads.</summary>
    Private NotInheritable Class clsItemMasterV1
        Public NotInheritable Class BaseField
            Public Const sItemCode_Fld As String = "ItemCode"
            Public Const sExpiry_Fld As String = "Expiry"
            Public Const sExpiryDateAsDefault_Fld As String = "ExpiryDateasDefault"
        End Class
        Public NotInheritable Class DBField
            Public Const sLastModified_Fld As String = "LastModified"
        End Class
        Public NotInheritable Class CommentField
            Public Const Comment_fld As String = "Field"
        End Class
    End Class

    ''' <summary>Kinds of additional-information editor (the rows' Type).</summary>
    Private NotInheritable Class clsDataCapturer
        Public NotInheritable Class CaptureData
            Public Const Text As String = "Text"
            Public Const CheckBox As String = "CheckBox"
            Public Const ComboBox As String = "ComboBox"
            Public Const DateTimePicker As String = "DateTimePicker"
        End Class
    End Class

    Private NotInheritable Class clsTreasureReport
        ''' <summary>Quoted SQL text value.</summary>
        Public Shared Function ConvSqlStr(ByVal value As String) As String
            Return QuotedStr(value)
        End Function
    End Class

    Private NotInheritable Class clsStockBalanceReport
        ''' <summary>Expiry days written for stock that is not kept in stores.</summary>
        Public Const DefaultNumber As Integer = 0
    End Class

    ''' <summary>
    ''' Names of the location check's error list as the sales return reads it: the table, its
    ''' description column and its location column.
    ''' </summary>
    Public Const _tbValidateLocErr As String = "ValidateLocErr"
    Public Const _tbValidateLocErrDESC As String = "ErrDesc"
    ''' <summary>
    ''' Same column name as VC_LOCATION_CODE.
    ''' </summary>
    Public Const _tbValidateLocErrLoc As String = "LocationCode"
#End Region

End Class
