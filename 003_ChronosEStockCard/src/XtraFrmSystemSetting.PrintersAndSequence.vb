' Copies the current company's saved screen layouts from the database into local files, fills the
' printer list, switches document numbering between split and merged per-company sequences, and
' restores the enterprise database from a bundled backup. These handlers share the form's
' oDBEngine connection and iCurrentCompanyID. sSeperateSeqAtCompLevel records the sequence mode
' that is already in effect, so the checkbox handler only acts when the box disagrees with it.
' Long operations show the wait cursor until they finish.
Imports System.IO
Imports System.Security.Principal
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes one file per layout row that has a non-empty blob. Each file goes under
    ''' sAppPath\SavedLayout and is named by the row's ScreenTitle followed by a user, company,
    ''' language and module suffix.
    ''' </summary>
    Private Sub cmdLoadScreenLayoutFromServer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLoadScreenLayoutFromServer.Click

        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_HAPPY_COLOR_EFFECT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Using sqlCommand As New SqlClient.SqlCommand
            oDBEngine.OpenDB()
            sqlCommand.Connection = oDBEngine.DBConnection
            sqlCommand.CommandTimeout = iDBTimeOut
            ' Only rows with a null userIP are read. The company ID is concatenated straight into
            ' the SQL text.
            sqlCommand.CommandText = "SELECT ScreenID,ScreenTypeID,ScreenLayoutBlob,ScreenTitle FROM VAScreenLayout WHERE CompanyID = " & iCurrentCompanyID & " and userIP is null"
            Dim ds As DataSet = New DataSet

            ds.Tables.Add("DT")
            ds.Tables(0).Load(sqlCommand.ExecuteReader())
            sqlCommand.ExecuteReader().Close()

            Dim b() As Byte
            Dim filename As String

            Me.Cursor = Cursors.WaitCursor

            For Each data As DataRow In ds.Tables(0).Rows
                If data.RowState <> DataRowState.Deleted Then

                    filename = String.Empty
                    ' Example: for user ADM, company 3, language EN and module STD the suffix is
                    ' "ADM3_EN_STD". With language CN it is "ADM3_STD".
                    If My.Settings.language <> "CN" Then
                        filename = oUserProfile.UserID & iCurrentCompanyID.ToString() & "_" & My.Settings.language & "_" & My.Settings.package_module
                    Else
                        filename = oUserProfile.UserID & iCurrentCompanyID.ToString() & "_" & My.Settings.package_module
                    End If

                    ' The blob is fetched separately by ScreenID (column 0). A null or zero-length
                    ' result writes nothing for that row.
                    b = GetBlobData(CLng(data(0)))
                    If Not b Is Nothing AndAlso b.Length > 0 Then

                        ' Only layouts whose ScreenTypeID starts with "GridView." get an .xml
                        ' extension. All others are saved without one.
                        If data(1).ToString().StartsWith("GridView.") Then
                            filename &= ".xml"
                        End If
                        ' The ScreenTitle is joined to the suffix with no separator. The old file
                        ' must be deleted first because FileMode.OpenOrCreate does not truncate.
                        ' Without the delete, a shorter blob would leave stale trailing bytes from
                        ' the previous layout.
                        If IO.File.Exists(sAppPath + "\" + "SavedLayout" + "\" + data(3).ToString() & filename) Then
                            IO.File.Delete(sAppPath + "\" + "SavedLayout" + "\" + data(3).ToString() & filename)
                        End If

                        If Not IO.Directory.Exists(sAppPath & "\" & "SavedLayout") Then
                            IO.Directory.CreateDirectory(sAppPath & "\" & "SavedLayout")
                        End If

                        Dim fs As New FileStream(sAppPath & "\" & "SavedLayout" & "\" & data(3).ToString() & filename, FileMode.OpenOrCreate)
                        fs.Write(b, 0, b.Length)
                        fs.Close()

                    End If
                    ' Clearing the buffer here means a row whose blob comes back empty cannot
                    ' reuse the previous row's bytes.
                    b = Nothing

                End If
            Next
            oDBEngine.CloseDB()
            Me.Cursor = Cursors.Default
        End Using
    End Sub

    ''' <summary>
    ''' Lists the local machine's printers only the first time, while the combo is still empty. It
    ''' then selects the saved overbarprinter setting when that setting is not blank.
    ''' </summary>
    Private Sub FillPrinterList(ByVal sender As Object, ByVal e As EventArgs)
        If Me.cmbPrinter.Properties.Items.Count = 0 Then
            XtraFrmLabelDesigner.GetLocalMachinePrinterList(cmbPrinter)
        End If
        If GetString(My.Settings.overbarprinter).Trim() <> String.Empty Then
            cmbPrinter.Text = My.Settings.overbarprinter
        End If
    End Sub

    ''' <summary>
    ''' A prompt appears only when the new checkbox state differs from the recorded mode. If the
    ''' user answers No, the checkbox keeps its new state but sSeperateSeqAtCompLevel stays
    ''' unchanged.
    ''' </summary>
    Private Sub chkUseSeperateSeq_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseSeperateSeq.CheckedChanged
        If chkUseSeperateSeq.Checked And sSeperateSeqAtCompLevel <> "Y" Then
            Dim dlg As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SeperateSeq, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dlg = DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                SplitSeq("Y")
                sSeperateSeqAtCompLevel = "Y"
                Me.Cursor = Cursors.Default
            End If

        ElseIf Not chkUseSeperateSeq.Checked And sSeperateSeqAtCompLevel <> "N" Then
            Dim dlg As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Merge_SeperateSeq, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dlg = DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                SplitSeq("N")
                sSeperateSeqAtCompLevel = "N"
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the flag to clsSequence.SplitSequenceForCompany. Each returned running number is then
    ''' copied into the textbox for its sequence code. Codes not listed are ignored, and an empty
    ''' result leaves every textbox as it was.
    ''' </summary>
    Private Sub SplitSeq(ByVal sFlag As String)
        Dim oSeq As New clsSequence
        Dim rst As clsSequence.SeqResult() = oSeq.SplitSequenceForCompany(oDBEngine, iCurrentCompanyID, sFlag)
        If rst.Length > 0 Then
            For Each iR As clsSequence.SeqResult In rst
                Select Case iR.Seq
                    Case "CASHSALES"
                        txtCashSalesNo.Text = iR.SeqRunNo.ToString
                    Case "SO"
                        txtSONo.Text = iR.SeqRunNo.ToString
                    Case "PICKING"
                        txtPickingNo.Text = iR.SeqRunNo.ToString
                    Case "PACKING"
                        txtPackingNo.Text = iR.SeqRunNo.ToString
                    Case "SHIPPING"
                        txtShipNo.Text = iR.SeqRunNo.ToString
                    Case "INVOICE"
                        txtInvoiceNo.Text = iR.SeqRunNo.ToString
                    Case "DELIVERY"
                        txtDoNo.Text = iR.SeqRunNo.ToString
                    Case "SALESPAYMENT"
                        txtSalesPaymentNo.Text = iR.SeqRunNo.ToString
                    Case "PO"
                        txtPoNo.Text = iR.SeqRunNo.ToString
                    Case "GRN"
                        txtGRNNo.Text = iR.SeqRunNo.ToString
                    Case "PI"
                        txtPurchaseBillNo.Text = iR.SeqRunNo.ToString
                    Case "POPAYMENT"
                        txtPoPayNo.Text = iR.SeqRunNo.ToString
                    Case "PURTNOTE"
                        txtGoodsReturnNo.Text = iR.SeqRunNo.ToString
                    Case "CASHSALES"
                        txtCashSalesNo.Text = iR.SeqRunNo.ToString
                    Case "QUOTE"
                        txtQuoteNo.Text = iR.SeqRunNo.ToString
                End Select
            Next
        End If
    End Sub

    Private Sub chkDisableSrMomeLog_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDisableSrMomeLog.CheckedChanged
        ' Warns only when the box is switched on and differs from the saved
        ' disable_stock_take_audit setting. Unchecking it shows nothing.
        If chkDisableSrMomeLog.Checked And Not chkDisableSrMomeLog.Checked = My.Settings.disable_stock_take_audit Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SrMomeLogChange, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Runs three gates in order: the current Windows user must hold the built-in Administrator
    ''' role, then bAllowDatabaseTask must be set, then the restore must succeed. Failing any gate
    ''' shows a message and returns without changing anything further.
    ''' </summary>
    Private Sub ResetEnterpriseDatabase(ByVal sender As Object, ByVal e As EventArgs)
        Dim currentWinPrinciple As WindowsIdentity = WindowsIdentity.GetCurrent

        Dim winPrinciple As System.Security.Principal.WindowsPrincipal
        Dim isAdmin As Boolean

        winPrinciple = New System.Security.Principal.WindowsPrincipal(currentWinPrinciple)
        isAdmin = winPrinciple.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)

        If Not isAdmin Then
            XtraMessageBox.Show(Me.LookAndFeel, "Not in admin role, please login with admin account base on OS to proceed.", "Not in admin role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Not bAllowDatabaseTask Then
            XtraMessageBox.Show(Me.LookAndFeel, "Re-login application is required for database backup", "App re-start request", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim dtm As clsDatabaseMainTask = New clsDatabaseMainTask(oDBEngine)
        ' Restores ecs_dflt.bak from the application's base directory over the database named
        ' eStockCard. Any status other than Success is treated as a failed reset.
        If dtm.RestoreDatabaseSMO(AppDomain.CurrentDomain.BaseDirectory & "ecs_dflt.bak", "eStockCard") <> clsDatabaseMainTask.DBTaskStatus.Success Then
            XtraMessageBox.Show(Me.LookAndFeel, "ERROR occured, database did NOT sucessfully reset.", "ERR: reset db", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        XtraMessageBox.Show(Me.LookAndFeel, "Enterprise database is successfully reset and application will be closed. Thank you for using", "Info reset db", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reached only after a successful restore. It closes the whole application rather than
        ' just this form.
        Application.Exit()

    End Sub
End Class
