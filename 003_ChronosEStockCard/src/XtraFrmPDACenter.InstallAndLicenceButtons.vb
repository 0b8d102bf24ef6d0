' Handles the form's buttons for device licences, component installs, device status checks,
' licence export and import, and server installation. Each handler may first show a confirmation
' or notice. It then hands the work to helpers on this partial class, or to Database for
' deactivation. All captions and messages come from StringTable by numeric key. The server-install
' button relies on G_sOSType, G_oSQLVersion and strInstallerFolder being set before it is clicked.
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Web
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports System.Text
Imports Chronos.EStockCard.clsPDAActivation

Partial Public Class XtraFrmPDACenter
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Field(s)"
    ''' <summary>
    ''' Prefix put directly in front of each installer file name in btnInstallServer_Click, for both
    ''' the existence check and the launch.
    ''' </summary>
    Private strInstallerFolder As String
#End Region

#Region "Control Event(s)"

    ''' <summary>
    ''' Nothing happens if the user cancels, if gvDevMgr is Nothing, or if the grid has no rows;
    ''' otherwise the focused row's owner decides which licence is deactivated.
    ''' </summary>
    Private Sub btnDeactivateLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeactivateLicense.Click

        If XtraMessageBox.Show(LookAndFeel, StringTable.GetString(862000), StringTable.GetString(862222), MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then

            Dim sPDAOwnerName As String
            Dim sPDAName As String = String.Empty

            sPDAOwnerName = String.Empty

            If Not gvDevMgr Is Nothing Then
                If gvDevMgr.RowCount > 0 Then
                    ' Both values are read from the focused row by column names held in
                    ' StringTable. Only the owner name is passed to DeactivatePDALicense.
                    sPDAName = gvDevMgr.GetDataRow(gvDevMgr.FocusedRowHandle).Item(StringTable.GetString(862268)).ToString
                    sPDAOwnerName = gvDevMgr.GetDataRow(gvDevMgr.FocusedRowHandle).Item(StringTable.GetString(862294)).ToString

                    Dim oDB As New Database

                    ' The Boolean result alone picks between the success and failure messages; no
                    ' other detail is shown.
                    If oDB.DeactivatePDALicense(sPDAOwnerName) = True Then
                        XtraMessageBox.Show(LookAndFeel, StringTable.GetString(862316))
                    Else
                        XtraMessageBox.Show(LookAndFeel, StringTable.GetString(862510))
                    End If

                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' The uninstall and install handlers differ only in the StringTable key they pass, so
    ''' ProcesseStockComponent must tell the actions apart from that text.
    ''' </summary>
    Private Sub btnUninstalleStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUninstalleStock.Click
        ProcesseStockComponent(StringTable.GetString(862674))
    End Sub

    ''' <summary>
    ''' Handles two buttons. The notice is always shown first, even when both components are already
    ''' present and nothing is processed afterwards.
    ''' </summary>
    Private Sub btnInstallDeskCom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInstallDeskCom.Click, btnInstallSQLC.Click

        XtraMessageBox.Show(LookAndFeel, StringTable.GetString(862686), StringTable.GetString(863074))

        ' Each check runs again in the ElseIf branches. If both are missing, two components are
        ' processed in order. If only one is missing, only its component is processed.
        If IsSQLCEExist() = False And IsMobileSyncExist() = False Then
            ProcesseStockComponent(StringTable.GetString(863130))
            ProcesseStockComponent(StringTable.GetString(863140))

        ElseIf IsSQLCEExist() = False Then
            ProcesseStockComponent(StringTable.GetString(863152))

        ElseIf IsMobileSyncExist() = False Then
            ProcesseStockComponent(StringTable.GetString(863162))

        End If

    End Sub

    Private Sub btnInstalleStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInstalleStock.Click
        ProcesseStockComponent(StringTable.GetString(863174))
    End Sub

    Private Sub btnChkDevStatus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChkDevStatus.Click
        ChkDevStatus()
    End Sub

    ''' <summary>
    ''' sMessage starts empty and is shown in both outcomes, so the text displayed is whatever
    ''' ExportLicenseToFile leaves in it.
    ''' </summary>
    Private Sub btnExportLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportLicense.Click
        Dim sMessage As String = String.Empty
        Dim Button As System.Windows.Forms.DialogResult
        Button = XtraMessageBox.Show(LookAndFeel, StringTable.GetString(863190), StringTable.GetString(863412), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Button = Windows.Forms.DialogResult.Yes Then
            If ExportLicenseToFile(sMessage) = True Then
                XtraMessageBox.Show(LookAndFeel, sMessage, StringTable.GetString(863444), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                XtraMessageBox.Show(LookAndFeel, sMessage, StringTable.GetString(863462), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs without confirmation. The result text comes from ImportLicenseFromFile through
    ''' sMessage, as in the export handler.
    ''' </summary>
    Private Sub btnImportLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportLicense.Click
        Dim sMessage As String = String.Empty
        If ImportLicenseFromFile(sMessage) = True Then
            XtraMessageBox.Show(LookAndFeel, sMessage, StringTable.GetString(863478), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            XtraMessageBox.Show(LookAndFeel, sMessage, StringTable.GetString(863496), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub btnInstallServer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInstallServer.Click
        Dim sInstallMsiName, sInstallMsiNameX86, sInstallMsiNameX86Convert, sInstallMsiNameX64 As String

        sInstallMsiName = StringTable.GetString(863512)
        sInstallMsiNameX86 = StringTable.GetString(863546)
        sInstallMsiNameX86Convert = StringTable.GetString(863580)
        sInstallMsiNameX64 = StringTable.GetString(863614)


        ' String.Compare here is case-sensitive. The StringTable value must therefore be
        ' upper-case with no surrounding spaces to match the normalised G_sOSType. If neither OS
        ' value matches, the click does nothing.
        If String.Compare(G_sOSType.ToUpper.Trim, StringTable.GetString(863648)) = 0 Then
            ' Example: first OS value with version 5 launches sInstallMsiName, and with version 6
            ' launches sInstallMsiNameX86Convert.
            If G_oSQLVersion <= 5 Then
                ' The folder in strInstallerFolder is joined to the file name with no separator added, so strInstallerFolder must
                ' end with one.
                If FileExist(strInstallerFolder + sInstallMsiName) Then
                    ' Shell starts the installer and returns at once without waiting for it to
                    ' finish.
                    Shell(strInstallerFolder + sInstallMsiName, AppWinStyle.NormalFocus)
                Else
                    XtraMessageBox.Show(StringTable.GetString(863662), StringTable.GetString(863730), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                If FileExist(strInstallerFolder + sInstallMsiNameX86Convert) Then
                    Shell(strInstallerFolder + sInstallMsiNameX86Convert, AppWinStyle.NormalFocus)
                Else
                    XtraMessageBox.Show(StringTable.GetString(863744), StringTable.GetString(863812), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        ElseIf String.Compare(G_sOSType.ToUpper.Trim, StringTable.GetString(863826)) = 0 Then
            ' Example: second OS value with version 4 launches sInstallMsiNameX86, and with
            ' version 7 launches sInstallMsiNameX64.
            If G_oSQLVersion <= 5 Then
                If FileExist(strInstallerFolder + sInstallMsiNameX86) Then
                    Shell(strInstallerFolder + sInstallMsiNameX86, AppWinStyle.NormalFocus)
                Else
                    XtraMessageBox.Show(StringTable.GetString(863836), StringTable.GetString(863904), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                If FileExist(strInstallerFolder + sInstallMsiNameX64) Then
                    Shell(strInstallerFolder + sInstallMsiNameX64, AppWinStyle.NormalFocus)
                Else
                    XtraMessageBox.Show(StringTable.GetString(863918), StringTable.GetString(863986), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Delegate type for any method that takes one Boolean and returns nothing.
    ''' </summary>
    Public Delegate Sub BoolMethod(ByVal value As Boolean)

End Class
