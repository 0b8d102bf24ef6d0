Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Environment
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer


Public Class CBrowseForSQLServer

    ' PURPOSE : To allow user to find and select SQL Server instance
    ' ENTRY   : None
    ' RETURN  : m_browseforsqlserverresult object, Instance of BrowseForSqlServerResult structure

#Region "Declaration"

    ''' <summary>
    ''' Filled by cmdOK_Click or cmdCancel_Click and read by BrowseForSQLServer after the dialog
    ''' closes.
    ''' </summary>
    Public m_browseforsqlserverresult As New BrowseForSqlServerResult    ' Own structure for storing result

#End Region

#Region " Public Shared Function - One Method One Module "

    ' PURPOSE : To show screen
    ' ENTRY   : None
    ' RETURN  : Returns user input result object, which is the instance of structure BrowseForSqlServerResult
    Public Shared Function BrowseForSQLServer() As BrowseForSqlServerResult

        Dim x As New CBrowseForSQLServer

        x.WindowState = FormWindowState.Normal
        x.StartPosition = FormStartPosition.CenterScreen
        x.ShowDialog()
        ' ShowDialog blocks until one of the buttons or the window frame closes the form. Closing
        ' from the frame returns the result with the values it was created with.
        Return x.m_browseforsqlserverresult

    End Function

#End Region

#Region " Private Function - One Method One Module "

    ' PURPOSE : To get servers available on network
    ' ENTRY   : None
    ' RETURN  : None
    Private Sub rb_GetNetworkServer()

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Retrieve the enumerator instance and then the data.
        Dim t As DataTable = SmoApplication.EnumAvailableSqlServers(False)

        ' The list is cleared only when the enumeration returned rows. An empty result shows the
        ' error and leaves the list as it was.
        If t.Rows.Count > 0 Then
            lsNetworkServer.Items.Clear()           ' Clear the item on the list box
            ' PURPOSE : Display SQL Servers in this local network
            ' ENTRY   :
            For Each r As DataRow In t.Rows
                ' EnumAvailableSqlServers puts the server name in column 0 and the instance name
                ' in column 2. Only rows whose instance matches the configured instance name are
                ' listed.
                If r(2).ToString = ServerSettings.Current.GC_INSTANCE_NAME Then
                    lsNetworkServer.Items.Add(r(0).ToString)
                End If
            Next
        Else
            ' PURPOSE :   Display error message if there is no SQL server on network
            ' ENTRY   :
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_NO_REMOTE_DB_SERVER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ' PURPOSE : To get servers available on local machine
    ' ENTRY   : None
    ' RETURN  : None
    Private Sub rb_GetLocalServer()

        Dim SQLServerKey As RegistryKey

        ' Retrieve registry
        Dim MachineNamePath As String = ServerSettings.Current.GetSqlServerRegistryPath()

        ' Open the localmachine base key path setting
        SQLServerKey = Registry.LocalMachine.OpenSubKey(MachineNamePath)
        If SQLServerKey IsNot Nothing Then
            ' The key's default value must hold a multi-string of installed instance names.
            ' DirectCast accepts only a String array here.
            Dim InstalledInstance() As String = DirectCast(SQLServerKey.GetValue(""), String())

            ' Display server instance
            If InstalledInstance IsNot Nothing AndAlso InstalledInstance.Length > 0 Then
                ' Cleared only when instances were found, so a missing key or an empty value
                ' leaves the list unchanged.
                lsLocalServer.Items.Clear()     ' Clear the item on the list box
                ' PURPOSE : Display local machine server name
                ' ENTRY   :
                For Each SQLlocal As String In InstalledInstance
                    If SQLlocal = ServerSettings.Current.GC_INSTANCE_NAME Then
                        lsLocalServer.Items.Add(MachineName + "" + SQLlocal)
                    End If
                Next
            End If
        End If

    End Sub

#End Region

#Region " Private Function "

    Private Sub CBrowseForSQLServer_FormClosing(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

    End Sub

    ' PURPOSE : To do process before shows the screen
    ' ENTRY   : None
    ' RETURN  : None
    Private Sub BrowseForSqlServer_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
        Handles MyBase.Load

        ' Localizes captions before the lists are filled and before the skin and colors are
        ' applied.
        Dim cl As New clsChronosLocalization(Me, False)

        cl.Localize()

        ' Assign tab control
        XtraTabControlBrowseServer.SelectedTabPage = XtraTabPageLocalServer

        ' Get List of Servers
        rb_GetLocalServer()

        ' Assign listbox
        lsLocalServer.SelectionMode = SelectionMode.One
        ' Single selection means SelectedIndex identifies the whole choice, and cmdOK_Click reads
        ' it.
        lsNetworkServer.SelectionMode = SelectionMode.One

        ' PURPOSE :   To apply default Look and Feel
        ' ENTRY   :
        ' PURPOSE :   To apply default style sheet
        ' ENTRY   :
        Common.ApplyDefaultSkin(Me)

        ' PURPOSE : To set active color
        ' ENTRY   :
        Common.setActiveBackColor(Me)

    End Sub

    ' PURPOSE : To Select No Item From Local Server List When Close Button Pressed
    ' ENTRY   : None
    ' RETURN  : Returns result through variable m_browseforsqlserverresult
    Private Sub cmdCancel_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
        Handles cmdCancel.Click

            ' Cancel reports no server: nLocalServer is False and the name is empty.
            m_browseforsqlserverresult.nLocalServer = False
            m_browseforsqlserverresult.strServerName = String.Empty
            Me.Close()

    End Sub

    ' PURPOSE : To check dialog to save or open setting
    ' ENTRY   : sender object When clicked step forward or setting button.
    ' RETURN  : Returns result through variable m_browseforsqlserverresult
    Private Sub cmdOK_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
        Handles cmdOK.Click

            ' Sources are checked in priority order: the local list, then the network list, then
            ' the typed name. The SelectedIndexChanged and EditValueChanged handlers keep at most
            ' one of them set, so this order decides only when that rule has been bypassed.
            If lsLocalServer.SelectedIndex <> -1 Then

                m_browseforsqlserverresult.nLocalServer = True

                ' PURPOSE :   To checking user only pick one instance of MS SQL Server 2005
                '             from the available list
                ' ENTRY   :   sender object When clicked cmdOK button.
                If lsLocalServer.SelectedItems.Count > 1 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_ONLY_CAN_CHOOSE_ONE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                m_browseforsqlserverresult.strServerName = lsLocalServer.Items(lsLocalServer.SelectedIndex).ToString

            ElseIf lsNetworkServer.SelectedIndex <> -1 Then

                m_browseforsqlserverresult.nLocalServer = False

                ' PURPOSE :   To checking user only pick one instance of MS SQL Server 2005
                '             from the available list
                ' ENTRY   :   sender object When clicked cmdOK button.
                If lsNetworkServer.SelectedItems.Count > 1 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_ONLY_CAN_CHOOSE_ONE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                m_browseforsqlserverresult.strServerName = lsNetworkServer.Items(lsNetworkServer.SelectedIndex).ToString
            Else

                ' PURPOSE :   To able user key in the instance of MS SQL server
                '             manually or copy the instance of MS SQL server
                '             name from the Browse Network or locate machine
                '             instance of server
                ' ENTRY   :   sender object When clicked cmdOK button.
                If btnSQLServerName.Text.Trim <> String.Empty Then
                    m_browseforsqlserverresult.strServerName = btnSQLServerName.Text
                End If
            End If

            ' OK always clears bCancel, even when no list item was selected and the text is blank.
            ' In that case strServerName keeps whatever value the result already held.
            m_browseforsqlserverresult.bCancel = False
            Me.Close()

    End Sub

    Private Sub XtraTabControlBrowseServer_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControlBrowseServer.SelectedPageChanged
        ' Enumerates only the first time the Network tab is shown with an empty list. If
        ' enumeration found no instance with the configured name, the list stays empty, so the
        ' scan and any error message repeat on every later visit to the tab.
        If e.Page Is XtraTabPageNetworkServer AndAlso lsNetworkServer.Items.Count = 0 Then
            rb_GetNetworkServer()
        End If
    End Sub

    Private Sub OpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenWkstnFolder.ShowDialog()
    End Sub

    ' PURPOSE : To select local server
    ' ENTRY   : sender object when clicked Local server button/ panel / listbox
    ' RETURN  : None
    Private Sub btnSQLServerName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnSQLServerName.ButtonClick

        ' The wait cursor covers the time taken to open the network browser. It is restored once
        ' that dialog closes.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim XtraBrowseNetwork As New XtrafrmBrowseNetworkPlace

        ' Set the browse place location next to this form
        XtraBrowseNetwork.Location = New Point(Me.Top + CInt(Me.Width / 2), Me.Location.Y)

        XtraBrowseNetwork.ShowDialog()
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' PURPOSE :   Return server name selected from browse network place window
        '             If user choose local machine then instance name will be appended
        '             else export it as what it is.
        ' ENTRY   :   sender: Object that refer to button named btnSQLServerName
        '             e : argument
        If Not XtraBrowseNetwork.Canceled Then

            ' A canceled browse or a blank computer name empties the field. This means a blank
            ' machine name never gets the instance name appended.
            If XtraBrowseNetwork.GetSelectedComputerName.Trim <> String.Empty Then
                ' PURPOSE :  Added instance name of the server
                ' ENTRY   : 
                btnSQLServerName.Text = XtraBrowseNetwork.GetSelectedComputerName.Trim + "" + ServerSettings.Current.GC_INSTANCE_NAME
            Else
                btnSQLServerName.Text = String.Empty
            End If
        Else
            btnSQLServerName.Text = String.Empty
        End If

    End Sub

    ' PURPOSE : To deselect local server selection to avoid duplication
    ' ENTRY   : sender object, sender object When selected new local server.
    ' RETURN  : None
    Private Sub lsLocalServer_SelectedIndexChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) _
        Handles lsLocalServer.SelectedIndexChanged

        If lsLocalServer.SelectedIndex <> -1 Then
            ' Turn off other listbox's selected items
            btnSQLServerName.Text = String.Empty
            lsNetworkServer.SelectedIndex = -1
        End If

    End Sub

    ' PURPOSE : To deselect local server selection to avoid duplication
    ' ENTRY   : sender object, sender object When selected new network server.
    ' RETURN  : None
    Private Sub lsNetworkServer_SelectedIndexChanged(ByVal sender As Object, _
                                                     ByVal e As System.EventArgs) _
        Handles lsNetworkServer.SelectedIndexChanged

        If lsNetworkServer.SelectedIndex <> -1 Then
            ' Clearing the other list raises its SelectedIndexChanged with index -1. Its guard
            ' stops there, so the two handlers do not call each other in a loop.
            lsLocalServer.SelectedIndex = -1
            btnSQLServerName.Text = String.Empty
        End If

    End Sub

    ' PURPOSE : Selected manual textbox will deselect the listboxes that selected so far
    ' ENTRY   : sender object, sender object When selected new network server.
    ' RETURN  : None
    Private Sub txtSQLServerName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQLServerName.EditValueChanged

        ' PURPOSE : To ChecK SQLServerName textbox If Server Name Key In Or Not
        ' ENTRY   : None
        ' RETURN  : None
        If btnSQLServerName.Text.Trim <> String.Empty Then
            ' Only a non-blank name clears the lists. The handlers that blank this text therefore
            ' do not undo the list selection they just made.
            lsLocalServer.SelectedIndex = -1
            lsNetworkServer.SelectedIndex = -1
        End If

    End Sub

#End Region

End Class
