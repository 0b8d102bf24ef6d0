' Checks whether MobileSync and SQL Server Compact are present, using the OS major version and
' processor architecture to choose the status text and which buttons to enable. It launches the
' matching installers from folders under the current working directory and reports each result in
' a message box. It also binds the device-manager grid and five settings grids to DataViews built
' from Database results, hiding or renaming columns on the way. ReadConfig depends on
' strConfigFolder and pw being set first, because together they form the config file path.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports Microsoft.Win32
Imports System.IO
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Partial Public Class XtraFrmPDACenter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Folder part of the config path. ReadConfig needs it set before it is called.
    ''' </summary>
    Dim strConfigFolder As String
    ''' <summary>
    ''' Suffix appended to "WebService.Config." to form the config file name that ReadConfig opens.
    ''' </summary>
    Dim pw As String

#Region " Installation and connection verification "
    ''' <summary>
    ''' Disables the four action buttons, then turns back on only the ones that fit what was
    ''' detected. btnInstalleStock is not re-enabled anywhere in this method, so it stays off after
    ''' each check.
    ''' </summary>
    Private Sub CheckInstallationStatus()
        Dim strOSVer As String
        Dim strInstallMobileSync As String
        Dim strAllCommand As String
        strOSVer = String.Empty
        strInstallMobileSync = String.Empty
        strAllCommand = String.Empty

        'All the disable.
        btnSave.Enabled = False
        btnInstalleStock.Enabled = False
        btnInstallDeskCom.Enabled = False
        btnChkDevStatus.Enabled = False

        'Check on MobileSync
        If clsTools.OSMajorVersion >= 6 Then
            strOSVer = "Window 7 or Greater"
            strInstallMobileSync = String.Empty

            If IsMobileSyncExist() = True Then
                strAllCommand = "Detected Application configuration"
                ' Device status can only be checked once MobileSync is found. Otherwise the
                ' install button is offered instead.
                btnChkDevStatus.Enabled = True
            Else
                strAllCommand = "Not Installed, <Execute to install>."
                btnInstallDeskCom.Enabled = True
            End If
        Else
            strOSVer = "Window XP"
            strInstallMobileSync = String.Empty

            If IsMobileSyncExist() = True Then
                strAllCommand = "Detected Application configuration"
                btnChkDevStatus.Enabled = True
            Else
                strAllCommand = "Not Installed, <Execute to install>."
                btnInstallDeskCom.Enabled = True
            End If
        End If

        ' The two parts are joined with a <br> tag, so they show on separate lines only when the
        ' label renders HTML text.
        lblMobileSync.Text = strOSVer & "<br>" & strAllCommand
        'Check on SQL CE

        If String.Compare(clsTools.ProcessorArchitecture.ToUpper, "X86") = 0 Then
            strOSVer = "Window 32-bit"
            strInstallMobileSync = String.Empty

            If IsSQLCEExist() = True Then
                strAllCommand = "Installed."
                ' Saving is allowed only when SQL CE is present. btnInstallDeskCom is enabled if
                ' either check fails, so one button serves both missing components.
                btnSave.Enabled = True
            Else
                strAllCommand = "Not Installed, <Execute the 'Install SQL Server Compact' to install>."
                btnInstallDeskCom.Enabled = True
            End If

        ElseIf String.Compare(clsTools.ProcessorArchitecture.ToUpper, "X64") = 0 Then
            strOSVer = "Window 64-bit"
            strInstallMobileSync = String.Empty

            If IsSQLCEExist() = True Then
                strAllCommand = "Installed, <Don't need execute the 'Install SQL Server Compact' to install>."
                btnSave.Enabled = True
            Else
                strAllCommand = "Not Installed, <Execute the 'Install SQL Server Compact' to install>."
                btnInstallDeskCom.Enabled = True
            End If
        End If
        lblSQLC.Text = strOSVer & "<br>" & strAllCommand

    End Sub

#End Region

#Region " Install Software "
    ''' <summary>
    ''' CheckWhat selects the package: "ms" for MobileSync, "sc" for SQL Server Compact, "ost" for
    ''' the Office runtime. Any other string does nothing. All paths are built from
    ''' Environment.CurrentDirectory, so the results depend on the process working directory.
    ''' </summary>
    Private Sub InstallSoftware(ByVal CheckWhat As String)
        Dim strAllCommand As String = String.Empty, strInfo As String = String.Empty
        Select Case CheckWhat
            Case "ms"
                'Install MobileSync
                If clsTools.OSMajorVersion >= 6 Then    'Windows 7 or Higher
                    ' On Windows 7 or later, this text is passed to Run_EXEFromPath together with
                    ' the EXEs\32bit or EXEs\64bit folder. If the architecture is neither X86 nor
                    ' X64, path stays empty and the current directory itself is used.
                    strAllCommand = "Install MobileSync for Windows 7 OS"
                    Dim path As String = String.Empty
                    If String.Compare(clsTools.ProcessorArchitecture.ToUpper, "X86") = 0 Then
                        path = "\EXEs\32bit"
                    ElseIf String.Compare(clsTools.ProcessorArchitecture.ToUpper, "X64") = 0 Then
                        path = "\EXEs\64bit"
                    End If
                    If clsTools.Run_EXEFromPath(strAllCommand, strInfo, System.Environment.CurrentDirectory & path) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete install " & strAllCommand)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure install:" & strAllCommand)
                    End If
                Else
                    'Install desktop for Windows XP OS
                    strAllCommand = "MobileSyncSetup.exe /qn"
                    ' On older Windows, MobileSyncSetup.exe is run with /qn through Run_Installer
                    ' from the EXEs folder.
                    If clsTools.Run_Installer(strAllCommand, strInfo, System.Environment.CurrentDirectory & "\EXEs\") Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete install " & strAllCommand, "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure install:" & strAllCommand, "Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Case "sc"

                ' The x86 runtime package from redist\32bit is run first on every architecture,
                ' and its result is reported before the architecture test below.
                Dim strChipeName As String = String.Empty
                'Install SQL Server Compact for desktop (3.5 Sp2).
                strAllCommand = "msi/SSCERuntime_x86-ENU.msi"
                strChipeName = "32bit"

                If clsTools.Run_Installer(strAllCommand, strInfo, System.Environment.CurrentDirectory & "\redist\" & strChipeName) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete install " & strAllCommand, "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure install:" & strAllCommand, "Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                'Install package of X86 OS
                If String.Compare(clsTools.ProcessorArchitecture.ToUpper, "X86") = 0 Then
                    strAllCommand = "msi/SSCERuntime_x86-ENU.msi"
                    strChipeName = "32bit"
                    If clsTools.Run_Installer(strAllCommand, strInfo, System.Environment.CurrentDirectory & "\redist\" & strChipeName) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete install " & strAllCommand, "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure install:" & strAllCommand, "Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            ' On success the user is asked whether to continue. Answering Yes disables
            ' btnInstalleStock and then calls ContinueSetup, while No leaves everything as it is.
            ' The failure message does not include the file name.
            Case "ost"
                strAllCommand = "VSTOR_3_5_SP1_Visual_Studio_2010_Tools_Office_Runtime_X86_x86_fre_CHS.exe"
                If clsTools.Run_EXEFromPath(strAllCommand, strInfo, System.Environment.CurrentDirectory & "\EXEs\") Then
                    If DialogResult.Yes = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete Install. Continue to set up now?", "Complete Install", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                        btnInstalleStock.Enabled = False
                        ContinueSetup()
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure to Install.", "Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' "ch" and "wcf" run a single file through Run_EXE by name only, with no folder given. "idc"
    ''' has no body, and unknown codes do nothing.
    ''' </summary>
    Private Sub InstallPDAComponents(ByVal CheckWhat As String)
        Dim strAllCommand As String = String.Empty, strInfo As String = String.Empty
        Select Case CheckWhat
            Case "ch"
                ' Version 6 or higher runs ce_setup.exe, while older systems get Setup.ini.
                If clsTools.OSMajorVersion >= 6 Then    'Windows 7 or Higher
                    strAllCommand = "ce_setup.exe"
                Else
                    strAllCommand = "Setup.ini"
                End If

                If clsTools.Run_EXE(strAllCommand, strInfo) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete install " & strAllCommand, "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure install:" & strAllCommand, "Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "wcf"
                'Install the Windows Communication Foundation for PDA
                If String.Compare(clsTools.ProcessorArchitecture.ToUpper, "X86") = 0 Then
                    strAllCommand = "Windows 6.1-KB2571688-x86.msu"
                ElseIf String.Compare(clsTools.ProcessorArchitecture.ToUpper, "X64") = 0 Then
                    strAllCommand = "Windows 6.1-KB2534111-x64.msu"
                End If

                If clsTools.Run_EXE(strAllCommand, strInfo) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete install " & strAllCommand, "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure install:" & strAllCommand, "Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case "idc" 'Install desktop components
        End Select
    End Sub

    ''' <summary>
    ''' Binds gcDevMgr to the view built from GetDeviceManager. When that returns Nothing or an
    ''' empty DataSet, the DataSource becomes Nothing.
    ''' </summary>
    Private Sub LoadDeviceManager()
        Dim odb As New Database()
        gcDevMgr.DataSource = BuildDeviceManagerView(odb.GetDeviceManager)
    End Sub

    ''' <summary>
    ''' Builds a view over the first table only, with adding and deleting rows turned off. Cells in
    ''' columns not marked ReadOnly can still be edited. Renaming a column here renames it in the
    ''' DataTable itself, so any later code that reads this table must use the new names, for
    ''' example "PDA IP" instead of "Host". Name matching is exact and case-sensitive.
    ''' </summary>
    Private Function BuildDeviceManagerView(ByVal ds As DataSet) As DataView
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
            Dim dvManager As New DataViewManager(ds)
            Dim dv As DataView = dvManager.CreateDataView(ds.Tables(0))
            dv.AllowNew = False
            dv.AllowDelete = False
            For Each column As DataColumn In dv.Table.Columns
                Select Case column.ColumnName
                    Case "UserID"
                        column.ColumnMapping = MappingType.Hidden
                    Case "APIKey"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Category1Auto"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Status"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Created"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Updated"
                        column.ColumnMapping = MappingType.Hidden
                    Case "WorkstationID"
                        ' Only the casing changes, "WorkstationID" becoming "WorkStationID". The
                        ' column is also made read-only.
                        column.ColumnName = "WorkStationID"
                        column.ReadOnly = True
                    Case "Interval"
                        column.ColumnMapping = MappingType.Hidden
                    Case "WorkstationName"
                        column.ColumnName = "WorkStationName"
                        column.ReadOnly = True
                    Case "Host"
                        column.ColumnName = "PDA IP"
                        column.ReadOnly = True
                    ' Matches the column name spelled exactly "ConnectStaus".
                    Case "ConnectStaus"
                        column.ColumnMapping = MappingType.Hidden
                    Case "DevStatus"
                        column.ColumnName = "Device Status"
                        column.ReadOnly = True
                End Select
            Next
            Return dv
        End If
        Return Nothing
    End Function
#End Region

#Region " Configuration and Setting "
    ''' <summary>
    ''' Reads the file line by line, and a key that is missing leaves that Config property at its
    ''' default. A later line with the same key overwrites an earlier one.
    ''' </summary>
    Private Function ReadConfig() As Config
        Dim sArr() As String
        Dim objConfig As New Config
        ' Returns Nothing when the file is missing, so callers must check before using the result.
        ' The path is strConfigFolder, then "\WebService.Config.", then pw (the file SaveToConfigFile writes).
        If File.Exists(strConfigFolder & "\WebService.Config." & pw) = False Then Return Nothing

        Dim objReader As StreamReader
        Dim sLine As String

        objReader = File.OpenText(strConfigFolder & "\WebService.Config." & pw)
        sLine = objReader.ReadLine()

        Do While sLine IsNot Nothing
            ' StartsWith also matches longer keys that begin with this text. The value is the text
            ' between the first and second '=', trimmed, so "ServerIP = a=b" yields "a". A
            ' matching line with no '=' makes sArr(1) throw.
            If sLine.StartsWith("ServerIP") Then
                sArr = sLine.Split("="c)
                objConfig.ServerIP = sArr(1).Trim
            ElseIf sLine.StartsWith("WebServiceURL") Then
                sArr = sLine.Split("="c)
                objConfig.WebServiceURL = sArr(1).Trim
            ElseIf sLine.StartsWith("EncryptVal") Then
                sArr = sLine.Split("="c)
                ' CBool accepts "True"/"False" or numeric text, where "0" gives False and "1"
                ' gives True. Any other text throws InvalidCastException.
                objConfig.EncryptVal = CBool(sArr(1).Trim)
            End If

            sLine = objReader.ReadLine()
        Loop
        objReader.Close()
        Return objConfig
    End Function

    ''' <summary>
    ''' Fills five settings grids from separate Database queries, each given clsTools.DBPassword,
    ''' and shapes each result with BuildSettingView. A query that returns Nothing or no tables
    ''' leaves its grid with a Nothing DataSource.
    ''' </summary>
    Private Function LoadSettings() As Boolean
        Dim db As Database = New Database()
        gcINSetting.DataSource = BuildSettingView(db.GetINSettings(clsTools.DBPassword))
        gcOUTSetting.DataSource = BuildSettingView(db.GetOUTSettings(clsTools.DBPassword))

        gcStkInfoSetting.DataSource = BuildSettingView(db.GetStockInfoSetting(clsTools.DBPassword))
        gcStkTransSetting.DataSource = BuildSettingView(db.GetStockTransferSetting(clsTools.DBPassword))
        gcCycleCSetting.DataSource = BuildSettingView(db.GetCycleCountSetting(clsTools.DBPassword))

        db = Nothing
    End Function

    ''' <summary>
    ''' Works the same way as BuildDeviceManagerView, with a different column rule set. "Status" is
    ''' renamed to "SKU Status" and stays editable here, while the device view hides its Status
    ''' column. Renames change the underlying DataTable, so later reads must use the new names.
    ''' </summary>
    Private Function BuildSettingView(ByVal ds As DataSet) As DataView
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
            Dim dvManager As New DataViewManager(ds)
            Dim dv As DataView = dvManager.CreateDataView(ds.Tables(0))
            dv.AllowNew = False
            dv.AllowDelete = False
            For Each column As DataColumn In dv.Table.Columns
                Select Case column.ColumnName
                    Case "WorkstationID"
                        column.ReadOnly = True
                        column.ColumnName = "WorkStationID"
                    Case "Status"
                        column.ColumnName = "SKU Status"
                    Case "UserID"
                        column.ColumnMapping = MappingType.Hidden
                    Case "TEMPLATE"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Created"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Updated"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Result"
                        column.ColumnMapping = MappingType.Hidden
                    Case "Interval"
                        column.ColumnMapping = MappingType.Hidden
                    Case "APIKey"
                        column.ColumnMapping = MappingType.Hidden
                End Select
            Next
            Return dv
        End If
        Return Nothing
    End Function

#End Region

End Class
