Imports System.ServiceProcess
Imports System.Configuration
Imports System.ComponentModel
Imports System.Configuration.Install


''' <summary>
''' RunInstaller(True) lets InstallUtil find and run this installer. It registers the service to
''' start automatically under LocalSystem, so no username or password is set.
''' </summary>
<RunInstaller(True)> Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ServiceProcessInstallerSchedulerService As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents ServiceInstallerSchedulerSercice As System.ServiceProcess.ServiceInstaller
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ServiceProcessInstallerSchedulerService = New System.ServiceProcess.ServiceProcessInstaller
        Me.ServiceInstallerSchedulerSercice = New System.ServiceProcess.ServiceInstaller
        '
        'ServiceProcessInstallerSchedulerService
        '
        Me.ServiceProcessInstallerSchedulerService.Account = System.ServiceProcess.ServiceAccount.LocalSystem
        Me.ServiceProcessInstallerSchedulerService.Password = Nothing
        Me.ServiceProcessInstallerSchedulerService.Username = Nothing
        '
        'ServiceInstallerSchedulerSercice
        '
        Me.ServiceInstallerSchedulerSercice.DisplayName = "Chronos eStockCard3 Maintenance Services"
        Me.ServiceInstallerSchedulerSercice.ServiceName = "ChreStock3MainSvr"
        Me.ServiceInstallerSchedulerSercice.StartType = System.ServiceProcess.ServiceStartMode.Automatic
        '
        'ProjectInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.ServiceProcessInstallerSchedulerService, Me.ServiceInstallerSchedulerSercice})

    End Sub

End Class
