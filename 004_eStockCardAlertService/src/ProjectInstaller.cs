/*
 * Registers the alert service with Windows at install time. The install tool finds this class
 * through RunInstaller, and the constructor builds two installers and adds them to Installers. The
 * account installer runs the process as LocalSystem. The service installer sets the service name
 * and display name and registers the service to start automatically.
 */
using System.ComponentModel;
using System.Configuration;
using System.Configuration.Install;
using System.Diagnostics;
using System.ServiceProcess;

namespace eStockCardAlertService
{
	[System.ComponentModel.RunInstaller(true)]
	public class ProjectInstaller : System.Configuration.Install.Installer
	{

		// Installer overrides Dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// Nothing here assigns components, so the null check lets Dispose run without it.
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		// Required by the Component Designer
		private System.ComponentModel.IContainer components;

		[System.Runtime.CompilerServices.AccessedThroughProperty("ServiceProcessInstallerAlertService")]
		private System.ServiceProcess.ServiceProcessInstaller _ServiceProcessInstallerAlertService;

		[System.Runtime.CompilerServices.AccessedThroughProperty("ServiceInstallerAlertService")]
		private System.ServiceProcess.ServiceInstaller _ServiceInstallerAlertService;

// NOTE: The following procedure is required by the Component Designer
// It can be modified using the Component Designer.
// Do not modify it using the code editor.
[System.Diagnostics.DebuggerStepThrough()]
private void InitializeComponent()
{
            this.ServiceProcessInstallerAlertService = new System.ServiceProcess.ServiceProcessInstaller();
            this.ServiceInstallerAlertService = new System.ServiceProcess.ServiceInstaller();
	//
	// ServiceProcessInstallerAlertService
	//
	this.ServiceProcessInstallerAlertService.Account = System.ServiceProcess.ServiceAccount.LocalSystem;
	this.ServiceProcessInstallerAlertService.Password = null;
	this.ServiceProcessInstallerAlertService.Username = null;
	//
	// ServiceInstallerAlertService
	//
	this.ServiceInstallerAlertService.DisplayName = "Chronos eStockCard3 Alert Service";
            this.ServiceInstallerAlertService.ServiceName = "ChreStock3AlertSvr";
	this.ServiceInstallerAlertService.StartType = System.ServiceProcess.ServiceStartMode.Automatic;
	//
	// ProjectInstaller
	//
            this.Installers.AddRange(new System.Configuration.Install.Installer[] {
            this.ServiceProcessInstallerAlertService,
            this.ServiceInstallerAlertService});
        }

        internal virtual System.ServiceProcess.ServiceProcessInstaller ServiceProcessInstallerAlertService
        {
            get
            {
                return _ServiceProcessInstallerAlertService;
            }
            // The setter is Synchronized, so it locks on this installer instance while it stores
            // the field.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ServiceProcessInstallerAlertService = value;
            }
        }

        internal virtual System.ServiceProcess.ServiceInstaller ServiceInstallerAlertService
        {
            get
            {
                return _ServiceInstallerAlertService;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ServiceInstallerAlertService = value;
            }
        }

		/// <summary>
		/// Each new installer runs InitializeComponent, so the service settings exist before the
		/// install tool reads Installers.
		/// </summary>
		public ProjectInstaller()
		{
			//This call is required by the Component Designer.
			InitializeComponent();
		}
    }
}
