' Shows a modal picker for a SQL Server instance whose name equals General.g_DBInstanceName. The
' instance can come from instances registered on this machine, from network servers found through
' SMO, or from a computer name chosen in a second dialog. The shared BrowseForSQLServer method
' shows the form and reads a BrowseForSqlServerResult that the OK and Cancel handlers fill before
' closing. The change handlers keep the three sources exclusive. The network list is filled
' lazily, the first time its tab opens while the list is empty.
Imports DevExpress.XtraEditors
Imports Microsoft.Win32
Imports Microsoft.SqlServer.Management.Smo


Public Class CBrowseForSQLServer

    ''' <summary>
    ''' Created with the form. Its defaults, with bCancel True, stay in place unless cmdOK_Click
    ''' runs to its end.
    ''' </summary>
    Public m_browseforsqlserverresult As New BrowseForSqlServerResult

    '' ''' <summary>
    '' ''' Display Neccessary Form for process Database Related Function
    '' ''' </summary>
    '' ''' <returns> comboBrowseForSqlServerResult type contain object</returns>
    '' ''' <remarks></remarks>
    Public Shared Function BrowseForSQLServer() As BrowseForSqlServerResult
        Dim f As New CBrowseForSQLServer
        f.WindowState = FormWindowState.Normal
        f.StartPosition = FormStartPosition.CenterScreen
        f.ShowDialog()

        ' The result is taken before Dispose. It is a separate object, so the caller can still use
        ' it after the form is gone.
        Dim result As BrowseForSqlServerResult = f.m_browseforsqlserverresult
        f.Dispose()
        Return result
    End Function


    Private Sub CBrowseForSQLServer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub XtraFrmBrowseForSQLServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LookAndFeel.SkinName = Chronos.EStockCard.clsMigrationTools.General.g_strSkinName
        LookAndFeel.UseDefaultLookAndFeel = False

        XtraTabControlBrowseServer.SelectedTabPage = XtraTabPageLocalServer
        ' Only the local list is filled on load. Network enumeration waits for the tab change.
        getLocalSqlServerInstance()
        lsLocalServer.SelectionMode = SelectionMode.One
        lsNetworkServer.SelectionMode = SelectionMode.One

    End Sub

    ''''' <summary>
    ''''' Get The All NetWork Sql Server Respective for InstanceName get from General.vb
    ''''' </summary>
    ''''' <remarks></remarks>
    Private Sub getNetworkServer()
        Me.Cursor = Cursors.WaitCursor
        ' Passing False asks SMO for servers across the network, not only local ones. This can
        ' take a while, hence the wait cursor. Column 2 of each row is compared with the instance
        ' name, and column 0 is what gets listed.
        Dim lstRemoteSqlServer As DataTable = SmoApplication.EnumAvailableSqlServers(False)
        ' With no rows, the old list stays and an error is shown. Rows can exist with none
        ' matching, leaving the list empty, so the next visit to the tab enumerates again.
        If lstRemoteSqlServer.Rows.Count > 0 Then
            lsNetworkServer.Items.Clear()
            For Each oDataRowItem As DataRow In lstRemoteSqlServer.Rows
                If oDataRowItem.Item(2).ToString() = General.g_DBInstanceName Then
                    lsNetworkServer.Items.Add(oDataRowItem.Item(0).ToString()) 'Add the server name on listbox
                End If
            Next
        Else
            XtraMessageBox.Show(Me.LookAndFeel, "No remote SQL Server found", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Get The All Local Machine Server Name In listbox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getLocalSqlServerInstance()
        Dim regSQLMsHkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server")
        If regSQLMsHkey IsNot Nothing Then
            ' InstalledInstances is a multi-string value. If it is absent or empty, the list is
            ' left as it was. A match is listed as machine\instance, e.g. instance SQLEXPRESS on
            ' PC01 gives PC01\SQLEXPRESS.
            Dim InstalledInstances() As String = CType(regSQLMsHkey.GetValue("InstalledInstances"), String())
            If InstalledInstances IsNot Nothing AndAlso InstalledInstances.Length > 0 Then
                lsLocalServer.Items.Clear()
                For Each InstanceName As String In InstalledInstances
                    If InstanceName = General.g_DBInstanceName Then
                        lsLocalServer.Items.Add(System.Environment.MachineName + "\" + InstanceName)
                    End If
                Next
            End If
            regSQLMsHkey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sources are checked in the order local list, network list, then text box. If none is set,
    ''' bCancel still becomes False with an empty strServerName, and nLocalServer keeps its prior
    ''' value (True by default).
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If lsLocalServer.SelectedIndex <> -1 Then
            m_browseforsqlserverresult.nLocalServer = True
            ' Load sets SelectionMode.One, so this count stays at one under that setting.
            If lsLocalServer.SelectedItems.Count > 1 Then
                XtraMessageBox.Show(Me.LookAndFeel, "Only can choose one.", "Info", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            Else
                m_browseforsqlserverresult.strServerName = lsLocalServer.Items(lsLocalServer.SelectedIndex).ToString
            End If

        ElseIf lsNetworkServer.SelectedIndex <> -1 Then
            m_browseforsqlserverresult.nLocalServer = False
            If lsNetworkServer.SelectedItems.Count > 1 Then
                XtraMessageBox.Show(Me.LookAndFeel, "Only can choose one.", "Info", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            Else
                m_browseforsqlserverresult.strServerName = lsNetworkServer.Items(lsNetworkServer.SelectedIndex).ToString
            End If

        ElseIf Not btnSQLServerName.Text.Trim = String.Empty Then
            'No listbox select
            m_browseforsqlserverresult.nLocalServer = False
            m_browseforsqlserverresult.strServerName = btnSQLServerName.Text
        End If

        m_browseforsqlserverresult.bCancel = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' bCancel is not touched here and keeps its True default, which is how the caller tells a
    ''' cancel apart from OK.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_browseforsqlserverresult.nLocalServer = False
        m_browseforsqlserverresult.strServerName = String.Empty
        Me.Close()
    End Sub


    Private Sub XtraTabControlBrowseServer_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControlBrowseServer.SelectedPageChanged

        If e.Page Is XtraTabPageNetworkServer Then
            'Only first user selected Network Tab the event will be run
            If lsNetworkServer.Items.Count = 0 Then
                getNetworkServer()
            End If
        End If

    End Sub

    Private Sub cmdManuallyBrowsePc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelControl1.Click
        OpenWkstnFolder.ShowDialog()
    End Sub


    Private Sub btnSQLServerName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnSQLServerName.ButtonClick
        Me.Cursor = Cursors.WaitCursor
        Dim NewFrm As New XtrafrmBrowseNetworkPlace
        ' Places the child dialog's left edge at this form's horizontal middle, level with its
        ' top.
        NewFrm.Location = New Point(Me.Left + CInt(Me.Width / 2), Me.Location.Y)
        NewFrm.ShowDialog()
        Me.Cursor = Cursors.Default
        If Not NewFrm.Canceled Then
            If Not NewFrm.GetSelectedComputerName.Trim = String.Empty Then
                ' The configured instance is appended to the picked computer, e.g. PC02 becomes
                ' PC02\ plus the instance name. A cancel or a blank name clears the box instead.
                btnSQLServerName.Text = NewFrm.GetSelectedComputerName.Trim() + "\" + General.g_DBInstanceName
            Else
                btnSQLServerName.Text = String.Empty
            End If
        Else
            btnSQLServerName.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Selecting here clears the other two sources. Setting the other list to -1 fires its handler,
    ''' but that handler's -1 guard stops it from clearing this one back.
    ''' </summary>
    Private Sub lsLocalServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsLocalServer.SelectedIndexChanged
        If lsLocalServer.SelectedIndex <> -1 Then
            btnSQLServerName.Text = String.Empty
            lsNetworkServer.SelectedIndex = -1
        End If
    End Sub

    Private Sub lsNetworkServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsNetworkServer.SelectedIndexChanged
        If lsNetworkServer.SelectedIndex <> -1 Then
            lsLocalServer.SelectedIndex = -1
            btnSQLServerName.Text = String.Empty
        End If
    End Sub


    ''' <summary>
    ''' Clearing the text from a list handler fires this event too. The blank check stops it from
    ''' undoing that list's selection.
    ''' </summary>
    Private Sub btnSQLServerName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQLServerName.EditValueChanged
        If Not btnSQLServerName.Text.Trim = String.Empty Then
            lsLocalServer.SelectedIndex = -1
            lsNetworkServer.SelectedIndex = -1
        End If
    End Sub

End Class

''' <summary>
''' The field defaults describe a cancelled pick: no server name and bCancel True.
''' </summary>
Public Class BrowseForSqlServerResult
    Public strServerName As String = String.Empty
    Public nLocalServer As Boolean = True
    Public bCancel As Boolean = True

End Class
