' Builds insert statements and offline tables from five in-memory data sets (IN, OUT, stock
' quantity, stock transfer, cycle count), copies the .sdf database and a config file to a
' connected device, and handles PDA license activation, the mobile-setting "set all" checkboxes
' and web-service connection tests. Table data goes through a fresh clsSDFOperate in each method,
' which turns each data set's first table into insert strings or column definitions. The device
' copy methods share devMngr and the folder named by strDatabase_PDA under the device's Program
' Files, and each stops with a warning when no device is attached. Activation reads the focused
' device row's IMEI, checks the stored code for its encrypted form, and only then runs the
' activator.
Imports Microsoft.Win32
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Web
Imports clsActivationManager
Imports System.IO
Imports System.Text
Imports System.Math
Imports System.Devices
Imports RAPI2
Imports System.Configuration
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns

Imports System.Data.SqlClient

Partial Public Class XtraFrmPDACenter
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Class_Level_Variables"
    ''' <summary>
    ''' Read-only view over newDev; every device method tests it for Nothing before building a
    ''' device path, since GetFolderPath is called on it.
    ''' </summary>
    Private ReadOnly Property devMngr As RemoteDevice
        Get
            Return newDev
        End Get
    End Property
    ''' <summary>
    ''' Used as a file name on both sides: the source is ProgramDir plus this name on the PC, and
    ''' the target is the same name in the device folder.
    ''' </summary>
    Private strMobilePW As String
    ''' <summary>
    ''' Folder name under the device's Program Files that receives both the .sdf database and the
    ''' config file.
    ''' </summary>
    Private strDatabase_PDA As String

    ''' <summary>
    ''' Set only by ShowProgress and cleared by EndProgress; EndProgress disposes it without a
    ''' Nothing check, so it needs a prior ShowProgress call.
    ''' </summary>
    Dim f_progress As XtrafrmProgress 'For Show Progress

#End Region

    ''' <summary>
    ''' Stores the insert strings for each of the five data sets on a local clsSDFOperate, then
    ''' walks each set's strings again; every data set must already hold at least one table, or
    ''' Tables(0) throws.
    ''' </summary>
    Public Sub GenerateInsert()
        Dim strSQLScript As StringBuilder
        Dim clsSDFOp As New clsSDFOperate
        strSQLScript = New StringBuilder

        clsSDFOp.IN_strInsert = clsSDFOp.CreateInsert(dsIN.Tables(0))

        clsSDFOp.OUT_strInsert = clsSDFOp.CreateInsert(dsOut.Tables(0))

        clsSDFOp.StockInfo_strInsert = clsSDFOp.CreateInsert(dsStkQty.Tables(0))

        clsSDFOp.StockTransfer_strInsert = clsSDFOp.CreateInsert(dsStkTrans.Tables(0))

        clsSDFOp.CycleCount_strInsert = clsSDFOp.CreateInsert(dsCycleCount.Tables(0))

        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim str4 As String
        Dim str5 As String

        ' Each block appends one statement per line for one data set, then Remove empties the
        ' builder before the next data set starts.
        For Each str1 In clsSDFOp.CreateInsert(dsIN.Tables(0))
            strSQLScript.Append(str1)
            strSQLScript.AppendLine()
        Next
        strSQLScript.Remove(0, strSQLScript.Length)

        For Each str2 In clsSDFOp.CreateInsert(dsOut.Tables(0))
            strSQLScript.Append(str2)
            strSQLScript.AppendLine()
        Next
        strSQLScript.Remove(0, strSQLScript.Length)

        For Each str3 In clsSDFOp.CreateInsert(dsStkQty.Tables(0))
            strSQLScript.Append(str3)
            strSQLScript.AppendLine()
        Next
        strSQLScript.Remove(0, strSQLScript.Length)

        For Each str4 In clsSDFOp.CreateInsert(dsStkTrans.Tables(0))
            strSQLScript.Append(str4)
            strSQLScript.AppendLine()
        Next
        strSQLScript.Remove(0, strSQLScript.Length)

        For Each str5 In clsSDFOp.CreateInsert(dsCycleCount.Tables(0))
            strSQLScript.Append(str5)
            strSQLScript.AppendLine()
        Next
        strSQLScript.Remove(0, strSQLScript.Length)
    End Sub

    'Insert into Tables
    Public Sub InsertIntoTable()
        ' Inserts are generated afresh here, not taken from GenerateInsert, and run in a fixed
        ' order: IN, OUT, stock quantity, stock transfer, cycle count. A failing statement only
        ' shows a message with its text and the loop goes on, so one bad row stops neither its own
        ' table nor the later ones.
        Dim clsSDFOp As New clsSDFOperate

        For Each str1 As String In clsSDFOp.CreateInsert(dsIN.Tables(0))
            If clsSDFOp.InsertInto(str1) = False Then
                XtraMessageBox.Show("Failed to insert into table: " + str1)
            End If
        Next

        For Each str2 As String In clsSDFOp.CreateInsert(dsOut.Tables(0))
            If clsSDFOp.InsertInto(str2) = False Then
                XtraMessageBox.Show("Failed to insert into table: " + str2)
            End If
        Next

        For Each str3 As String In clsSDFOp.CreateInsert(dsStkQty.Tables(0))
            If clsSDFOp.InsertInto(str3) = False Then
                XtraMessageBox.Show("Failed to insert into table: " + str3)
            End If
        Next

        For Each str4 As String In clsSDFOp.CreateInsert(dsStkTrans.Tables(0))
            If clsSDFOp.InsertInto(str4) = False Then
                XtraMessageBox.Show("Failed to insert into table: " + str4)
            End If
        Next

        For Each str5 As String In clsSDFOp.CreateInsert(dsCycleCount.Tables(0))
            If clsSDFOp.InsertInto(str5) = False Then
                XtraMessageBox.Show("Failed to insert into table: " + str5)
            End If
        Next

    End Sub


    'now, begin to send SDF file to Mobile
    Public Sub SendSDFFileToPDA()

        ' With no device, the method warns and returns before any path is built or any file is
        ' touched.
        If devMngr Is Nothing Then
            XtraMessageBox.Show(My.Resources.MSG_TOOLS_DeviceManager_NoDevice,
                                My.Resources.CAP_TOOLS_DeviceManager_Context,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning
                               )
            Return
        End If


        ' The same fixed file name is used in clsCommon.GlobalDownPath on the PC and in the device
        ' folder, so the copy back overwrites the PC file.
        Dim strDbName As String = "mDatabase.sdf"

        'Copy database .sdf file from PC to PDA

        Dim strToMobileDatabadePath As String = devMngr.GetFolderPath(System.Devices.SpecialFolder.ProgramFiles) & "\" & strDatabase_PDA & "\"

        Try
            ' Both copies pass True to overwrite an existing file at the target.
            RemoteFile.CopyFileToDevice(devMngr, clsCommon.GlobalDownPath & "\" & strDbName, strToMobileDatabadePath & strDbName, True)
            'Because if we copy file to Mobile, the file's actual size is different from the PC
            'So we copy the file back from Mobile.

            RemoteFile.CopyFileFromDevice(devMngr, strToMobileDatabadePath & strDbName, clsCommon.GlobalDownPath & "\" & strDbName, True)
        Catch ex As Exception
            ' An exception from either copy ends here; if only the copy back failed, the device
            ' already holds the new database.
            XtraMessageBox.Show("Failed to Copy database .sdf file from PC to PDA: " & ex.Message)
            Return
        End Try
    End Sub


    'Send Migration Web.Config to PDA 
    Public Sub SendWebConfigToPDA()
        If devMngr Is Nothing Then
            XtraMessageBox.Show(My.Resources.MSG_TOOLS_DeviceManager_NoDevice, My.Resources.CAP_TOOLS_DeviceManager_Context, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Try
            ' The target folder is built the same way as in SendSDFFileToPDA, so the config file
            ' lands next to the database.
            Dim strToMobileDatabadePath As String = devMngr.GetFolderPath(System.Devices.SpecialFolder.ProgramFiles) & "\" & strDatabase_PDA & "\"

            ' Same round trip as the database: the file is pushed to the device and then copied
            ' back over the PC file, both times with overwrite on.
            RemoteFile.CopyFileToDevice(devMngr, ProgramDir & "\" & strMobilePW, strToMobileDatabadePath + strMobilePW, True)
            RemoteFile.CopyFileFromDevice(devMngr, strToMobileDatabadePath + strMobilePW, ProgramDir & "\" & strMobilePW, True)
        Catch ex As Exception
            XtraMessageBox.Show("Failed to send migration web.config to PDA: " & ex.Message)
            Return
        End Try
    End Sub

    Public Sub CreateOffDataTable()
        Dim clsSDFOp As New clsSDFOperate

        ' The offline column set is prepared first, before the data set columns are added to the
        ' hash and the lists are read back below.
        clsSDFOp.initOfflineColumns()

        ' All five data sets need a table for this branch to run, because every line below reads
        ' Tables(0) of all five.
        If ((dsIN IsNot Nothing AndAlso dsIN.Tables.Count > 0) AndAlso (dsOut IsNot Nothing AndAlso dsOut.Tables.Count > 0) AndAlso (dsStkQty IsNot Nothing AndAlso dsStkQty.Tables.Count > 0) AndAlso (dsStkTrans IsNot Nothing AndAlso dsStkTrans.Tables.Count > 0) AndAlso (dsCycleCount IsNot Nothing AndAlso dsCycleCount.Tables.Count > 0)) Then
            ' All five tables go into the hash, but only four offline tables are created below;
            ' stock quantity has no create call.
            clsSDFOp.AddAddInfoToHash(dsIN.Tables(0))
            clsSDFOp.AddAddInfoToHash(dsOut.Tables(0))
            clsSDFOp.AddAddInfoToHash(dsStkQty.Tables(0))
            clsSDFOp.AddAddInfoToHash(dsStkTrans.Tables(0))
            clsSDFOp.AddAddInfoToHash(dsCycleCount.Tables(0))

            ' Each create call gets an opening parenthesis followed by the text that
            ' GenerateCreateTable builds from that transaction's offline list.
            clsSDFOp.CreateINOffline2("(" & clsSDFOp.GenerateCreateTable(clsSDFOp.GetINOfflineList()))
            clsSDFOp.CreateOUTOffline2("(" & clsSDFOp.GenerateCreateTable(clsSDFOp.GetOUTOfflineList()))
            clsSDFOp.CreateStockTransferOffline2("(" & clsSDFOp.GenerateCreateTable(clsSDFOp.GetStockTransferOfflineList()))
            clsSDFOp.CreateCycleCountOffline2("(" & clsSDFOp.GenerateCreateTable(clsSDFOp.GetCycleCountOfflineList()))
        Else
            ' Shown when any of the five data sets is missing or has no table; nothing is hashed
            ' or created in that case.
            XtraMessageBox.Show("No settings were specified. Set transactions properly and try again.")
        End If
    End Sub

#Region "  Refresh Data "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing is handed to the main form's tab-close handler, passing this button as the
        ' sender.
        MainForm.XtraTabControlMain_CloseButtonClick(sender, e)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        RefreshData()
    End Sub

    Protected Overridable Sub ShowProgress()

        If Me IsNot Nothing Then
            ' Repaints the form's pending regions so it is not left half-drawn behind the progress
            ' window.
            Me.Update()
        End If

        f_progress = New XtrafrmProgress(Me, False)

        ' Refresh right after Show makes the progress window paint at once, before the caller
        ' starts its long work on the same thread.
        f_progress.Show()
        f_progress.Refresh()
    End Sub

    Protected Overridable Sub EndProgress()
        f_progress.Dispose()
        f_progress = Nothing
    End Sub

    Private Sub btnActivateLicense_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnActivateLicense.Click
        Dim strIMEI As String = String.Empty
        Dim strPartnerID As String = String.Empty
        ' With no grid or no rows, the click does nothing and shows no message.
        If gvDevMgr IsNot Nothing AndAlso gvDevMgr.RowCount > 0 Then
            ' Both values come from the focused row; only the IMEI is passed on to the check and
            ' the activation.
            strIMEI = gvDevMgr.GetDataRow(gvDevMgr.FocusedRowHandle)("IMEI_No").ToString()
            strPartnerID = gvDevMgr.GetDataRow(gvDevMgr.FocusedRowHandle)("Partner_ID").ToString()
            ' Activation runs only when CheckActivatedPDA finds no valid stored code; an already
            ' active device gets the IMEI-state warning.
            If Not CheckActivatedPDA(strIMEI) Then
                ActivatePDA(strIMEI)
            Else
                XtraMessageBox.Show(
                    LookAndFeel,
                    GetResource("MSG_PDA_IMEI_STATE"),
                    GetResource("CAP_TOOLS_DeviceManager_Context"),
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Warning
                    )
            End If
        End If
    End Sub

    ''' <summary>
    ''' Activate the PDA
    ''' </summary>
    ''' <param name="strIMEI">PDA IMEI</param>
    ''' <remarks></remarks>
    Private Sub ActivatePDA(ByVal strIMEI As String)

        Dim strActivationCode As String = String.Empty
        Dim Db As Database

        ' The activator is run for the IMEI first, and its result is then read from
        ' PDAActivationCode; an empty result means no code was obtained.
        Licensing.Activation.RunPDALicenseActivator(strIMEI)
        strActivationCode = Licensing.Activation.PDAActivationCode

        Db = New Database()
        ' Three outcomes: an empty code gives the missing-ID warning with no database call;
        ' otherwise the result of ActivatePDALicense picks the success message (with its restart
        ' note) or the incorrect-code message.
        If strActivationCode <> String.Empty Then
            If (Db.ActivatePDALicense(strActivationCode, strIMEI)) = True Then
                XtraMessageBox.Show(
                    LookAndFeel,
                    My.Resources.MSG_TOOLS_Mobile_Activate_Success & vbCrLf & vbCrLf _
                            & My.Resources.MSG_TOOLS_Mobile_Activate_Success_Restart
                    )
            Else
                XtraMessageBox.Show(
                    LookAndFeel,
                    My.Resources.MSG_TOOLS_Mobile_Activate_Failed & vbCrLf & vbCrLf _
                            & My.Resources.MSG_TOOLS_Mobile_Activate_Failed_IncorrectCode
                    )
            End If
        Else
            XtraMessageBox.Show(
                LookAndFeel,
                GetResource("MSG_PDA_ACTIVATION_MISSING_ID"),
                GetResource("CAP_TOOLS_DeviceManager_Context"),
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning
                )
        End If
    End Sub
    ''' <summary>
    ''' Check if the PDA is activated
    ''' </summary>
    ''' <param name="strIMEI">PDA IMEI</param>
    ''' <returns>True or False whether the PDA is activated or not</returns>
    ''' <remarks></remarks>
    Private Function CheckActivatedPDA(ByVal strIMEI As String) As Boolean
        Dim Db As New Database()
        Dim dsDeviceManager As DataSet = Nothing
        Dim SimpleAES As New clsPDAActivation.SimpleAES
        Dim clsGetValid As New clsPDAActivation.clsActivationValidator
        Dim strEncrypted As String

        ' The lookup key is the encrypted IMEI, so the stored device entry is found by its
        ' encrypted form, not by the plain number.
        strEncrypted = SimpleAES.Encrypt(strIMEI)

        dsDeviceManager = Db.GetDeviceManager(strEncrypted)
        ' A Nothing data set, no table, or no rows all count as not activated.
        If dsDeviceManager IsNot Nothing AndAlso dsDeviceManager.Tables.Count > 0 AndAlso dsDeviceManager.Tables(0).Rows.Count > 0 Then
            ' Only the first matching row is checked; its Activation_Code is passed as stored to
            ' CodeValidator together with the plain IMEI.
            Dim Decrypted As String = dsDeviceManager.Tables(0).Rows(0)("Activation_Code").ToString()
            If clsGetValid.CodeValidator(Decrypted, strIMEI) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function
#End Region

#Region "Edit Event"


#Region "Mobile Setting "

    Private Sub cmbIP_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cmbIP.Validated
        ' The trimmed host text is placed between the scheme and the fixed service path;
        ' btnTestCon reads txtURL, so the test hits whichever host was last validated here or
        ' typed into txtURL.
        txtURL.Text = "http://" & cmbIP.Text.Trim() & "/eStockCardMobile/eStockCardMobileWebSrv.asmx"
    End Sub

#End Region

#Region "CheckAll For Each Selection In Mobile_Setting"

    Private Sub chkINSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkINSetAll.CheckedChanged
        ' Sets the column named by the Caption_Mobile_Grid_Field_Visible resource to the checkbox
        ' state on every row, from handle 0 to RowCount - 1.
        If chkINSetAll.Checked = True Then
            If gvINSetting.RowCount > 0 Then
                For i As Integer = 0 To gvINSetting.RowCount - 1
                    gvINSetting.SetRowCellValue(i, My.Resources.Caption_Mobile_Grid_Field_Visible, True)
                Next
            End If
        Else
            If gvINSetting.RowCount > 0 Then
                For j As Integer = 0 To gvINSetting.RowCount - 1
                    gvINSetting.SetRowCellValue(j, My.Resources.Caption_Mobile_Grid_Field_Visible, False)
                Next
            End If
        End If
    End Sub

    Private Sub chkINRequireSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkOUTSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOUTSetAll.CheckedChanged
        ' Same as the IN grid; the unchecked branch has no row guard, but with zero rows the loop
        ' body never runs.
        If (chkOUTSetAll.Checked = True) Then
            If (gvOUTSetting.RowCount > 0) Then
                For i As Integer = 0 To gvOUTSetting.RowCount - 1
                    gvOUTSetting.SetRowCellValue(i, My.Resources.Caption_Mobile_Grid_Field_Visible, True)
                Next
            End If
        Else
            For j As Integer = 0 To gvOUTSetting.RowCount - 1
                gvOUTSetting.SetRowCellValue(j, My.Resources.Caption_Mobile_Grid_Field_Visible, False)
            Next
        End If
    End Sub

    Private Sub chkOUTRequireSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkStkInfoSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStkInfoSetAll.CheckedChanged
        ' Same pattern for the stock info grid: every row's visible cell follows the checkbox.
        If chkStkInfoSetAll.Checked = True Then
            If gvStkInfoSetting.RowCount > 0 Then
                For i As Integer = 0 To gvStkInfoSetting.RowCount - 1
                    gvStkInfoSetting.SetRowCellValue(i, My.Resources.Caption_Mobile_Grid_Field_Visible, True)
                Next
            End If
        Else
            If gvStkInfoSetting.RowCount > 0 Then
                For j As Integer = 0 To gvStkInfoSetting.RowCount - 1
                    gvStkInfoSetting.SetRowCellValue(j, My.Resources.Caption_Mobile_Grid_Field_Visible, False)
                Next
            End If
        End If
    End Sub
    Private Sub chkStkInfoRequireSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub chkStkTransSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStkTransSetAll.CheckedChanged
        ' Same pattern for the stock transfer grid.
        If chkStkTransSetAll.Checked = True Then
            If gvStkTransSetting.RowCount > 0 Then
                For i As Integer = 0 To gvStkTransSetting.RowCount - 1
                    gvStkTransSetting.SetRowCellValue(i, My.Resources.Caption_Mobile_Grid_Field_Visible, True)
                Next
            End If
        Else
            If gvStkTransSetting.RowCount > 0 Then
                For j As Integer = 0 To gvStkTransSetting.RowCount - 1
                    gvStkTransSetting.SetRowCellValue(j, My.Resources.Caption_Mobile_Grid_Field_Visible, False)
                Next
            End If
        End If
    End Sub

    Private Sub chkStkTransRequireSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkCCSetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCCSetAll.CheckedChanged
        ' Same pattern for the cycle count grid.
        If chkCCSetAll.Checked = True Then
            If gvCycleCSetting.RowCount > 0 Then
                For i As Integer = 0 To gvCycleCSetting.RowCount - 1
                    gvCycleCSetting.SetRowCellValue(i, My.Resources.Caption_Mobile_Grid_Field_Visible, True)
                Next
            End If
        Else
            If gvCycleCSetting.RowCount > 0 Then
                For j As Integer = 0 To gvCycleCSetting.RowCount - 1
                    gvCycleCSetting.SetRowCellValue(j, My.Resources.Caption_Mobile_Grid_Field_Visible, False)
                Next
            End If
        End If
    End Sub

#End Region

    Public Function CheckURL(ByVal URL As String) As Boolean
        Try
            Dim response As System.Net.WebResponse = Nothing
            ' GetResponse throws a WebException for error status codes and network failures alike,
            ' so any such case returns False; a reply that arrives is closed at once to free the
            ' connection.
            Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(URL), System.Net.HttpWebRequest)
            response = request.GetResponse()
            response.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function CheckPort(ByVal ipaddress As String) As Boolean
        Try
            ' Only TCP port 80 is tried; a successful connect is closed right away and counts as
            ' True.
            Dim client As New System.Net.Sockets.TcpClient(ipaddress, 80)
            client.Close()
            Return True
        Catch ex As System.Net.Sockets.SocketException
            ' Winsock error 10061 is a refused connection and is the only case that shows a
            ' message; other socket errors return False silently, and exceptions that are not
            ' socket exceptions are not caught here.
            If ex.ErrorCode = 10061 Then
                MsgBox("The connection was refused.", MsgBoxStyle.OkOnly)
            End If
            Return False
        End Try
    End Function

    Private Sub btnTestCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCon.Click
        Cursor.Current = Cursors.WaitCursor
        ' The IP text is checked first; the service is called only for a valid IP, and an invalid
        ' one gets the invalid-IP message.
        If IsValidIP(cmbIP.Text.Trim) Then

            Dim WS As New eStockCardMobileWebSrv.Service
            ' The address comes from txtURL, not from cmbIP, so it reflects the last validated
            ' host or a manual edit of the URL.
            WS.Url = txtURL.Text.Trim
            Try
                ' Any exception from TestConnection counts as a failed connection; the wait cursor
                ' is reset in both outcomes before the message is shown.
                WS.TestConnection()
                Cursor.Current = Cursors.Default
                XtraMessageBox.Show(LookAndFeel,
                                    GetResource("MSG_MOBILE_WEB_SERVER_CONNECTION_SUCCESS"),
                                    GetResource("CAP_MOBILE_WEB_SERVER_CONNECTION_TEST_TITLE"),
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information
                                   )
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                XtraMessageBox.Show(
                    LookAndFeel,
                    GetResource("MSG_MOBILE_WEB_SERVER_CONNECTION_FAILED"),
                    GetResource("CAP_MOBILE_WEB_SERVER_CONNECTION_FAILED"),
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Stop
                    )
            End Try
        Else
            XtraMessageBox.Show(
                LookAndFeel,
                GetResource("MSG_WEB_SERVER_INVALID_IP"),
                GetResource("CAPTION_MSG_WEB_SERVER_INVALID_IP"),
                MessageBoxButtons.OK,
                MessageBoxIcon.Stop
                )
        End If
    End Sub

    Private Sub btnRestoreDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreDefault.Click
        ' Restoring defaults is handed entirely to SetCheckOnGridForms.
        SetCheckOnGridForms()
    End Sub

#End Region
End Class
