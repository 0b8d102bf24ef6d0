Partial Public Class clsIN
    Sub New()
    End Sub

#Region "Get Excel Contents"

    ''' <summary>
    ''' Appends rows to ds.Tables(0), which must already have columns in the order code, name,
    ''' stock, note. Returns False after showing a message. Rows added before an exception stay in
    ''' ds.
    ''' </summary>
    Public Shared Function GetExcelContents(ByRef look As DevExpress.LookAndFeel.UserLookAndFeel, ByRef ds As DataSet, ByVal strFileName As String) As Boolean
        Try
            Dim strExt As String = My.Computer.FileSystem.GetFileInfo(strFileName).Extension
            Dim strConnection As String = String.Empty
            Select Case strExt.ToUpper.Trim
                Case ".XLS"
                    ' IMEX=1 makes the driver read mixed-type columns as text, so values are
                    ' converted later.
                    strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties=""Excel 8.0;HDR=No;IMEX=1"";" & "Data Source=" & strFileName
                Case ".XLSX"
                    strConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Extended Properties=""Excel 12.0;HDR=No;IMEX=1"";" & "Data Source=" & strFileName
                Case Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(look, "File extension is not correct. It must be .XLS or .XLSX", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
            End Select
            Dim myExCon As New System.Data.OleDb.OleDbConnection(strConnection)
            myExCon.Open()
            Dim dt As DataTable = myExCon.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, Nothing)
            Dim TableName As String
            Dim IsDefined As Boolean = False
            For i As Integer = 0 To dt.Rows.Count - 1
                TableName = dt.Rows(i).Item("TABLE_NAME").ToString.Trim
                ' Only a sheet named Sheet1 (case-insensitive) passes, because the query reads
                ' [Sheet1$].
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

            Dim xda As New System.Data.OleDb.OleDbDataAdapter("Select [Mã NVL Thành phẩm],[Tên NVL Thành phẩm],[Tồn cuối ngày],[Hệ số],[Ghi chú] From [Sheet1$]", strConnection)
            Dim myDSExcel As New DataSet
            ' The adapter opens its own connection from the string. myExCon is used only for the
            ' sheet check.
            xda.Fill(myDSExcel)
            Dim itemCode As String = String.Empty
            Dim newRow As DataRow = Nothing
            Dim r As Boolean = False
            For i As Integer = 0 To myDSExcel.Tables(0).Rows.Count - 1
                Dim openStock As Double = Common.GetDouble(myDSExcel.Tables(0).Rows(i).Item(2))
                ' Rows with zero or negative stock are dropped.
                If openStock <= 0 Then Continue For
                newRow = ds.Tables(0).NewRow
                newRow.Item(0) = Common.GetString(myDSExcel.Tables(0).Rows(i).Item(0)).Trim
                newRow.Item(1) = Common.GetString(myDSExcel.Tables(0).Rows(i).Item(1)).Trim
                newRow.Item(2) = Common.GetDouble(myDSExcel.Tables(0).Rows(i).Item(2))
                ' Source column 4 is the note. The selected [Hệ số] column (index 3) is never
                ' copied.
                newRow.Item(3) = Common.GetString(myDSExcel.Tables(0).Rows(i).Item(4)).Trim
                ds.Tables(0).Rows.Add(newRow)
            Next

            myExCon.Close()
        Catch ex As System.Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(look, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled, the file is not .XLS/.XLSX, or reading fails.
    ''' Otherwise it returns one table "Data" with columns Code, Name, OpenStock (Double) and Note.
    ''' </summary>
    Public Shared Function GetInventoryDsFromExcel(ByRef Look As DevExpress.LookAndFeel.UserLookAndFeel) As DataSet
        Dim ds As New DataSet
        Dim dlg As New System.Windows.Forms.OpenFileDialog
        dlg.Title = "Chọn file Excel để nhập tồn đầu"
        dlg.Multiselect = False
        Dim result As DialogResult = dlg.ShowDialog
        If result <> DialogResult.OK Then Return Nothing
        Dim FileName As String = String.Empty
        Try
            If dlg.FileName.Trim <> String.Empty Then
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
        Dim myds As New DataSet
        myds.Tables.Add("Data")
        myds.Tables(0).Columns.Add("Code")
        myds.Tables(0).Columns.Add("Name")
        myds.Tables(0).Columns.Add("OpenStock", GetType(Double))
        myds.Tables(0).Columns.Add("Note")
        If GetExcelContents(Look, myds, FileName) Then
            ' Marks the imported rows Unchanged, so callers start with no pending changes.
            myds.AcceptChanges()
            Return myds
        End If
        ' After a failed read the user sees this message as well as the one from GetExcelContents.
        DevExpress.XtraEditors.XtraMessageBox.Show(Look, "Có lỗi trong quá trình đọc file excel. Vui lòng xem lại file đính kèm và thử lại.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Return Nothing
    End Function

#End Region


End Class
