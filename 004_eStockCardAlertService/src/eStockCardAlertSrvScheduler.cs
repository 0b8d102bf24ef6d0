/*
 * Runs as a Windows service that, once a day, has an alert scanner scan alert events and, if
 * enabled, mail them. OnStart sets up event logging and hands control to a background thread
 * running EventAction, while OnStop only writes a log entry. Each pass of that thread builds a
 * fresh scanner and waits while the SQL Server service is not running. It scans only inside a
 * ten-minute window after the scan time, and only while today is not marked as scanned. m_bScanned
 * and m_strLastDate carry the scan state between passes.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Chronos.EStockCard.ClsLibraryEStockCardService;

namespace eStockCardAlertService
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class EStockCardAlertSrvScheduler : System.ServiceProcess.ServiceBase
	{

		//UserService overrides dispose to clean up the component list.
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		//The main entry point for the process
		[MTAThread()]
		[System.Diagnostics.DebuggerNonUserCode()]
		public static void Main()
		{
			System.ServiceProcess.ServiceBase[] ServicesToRun = new System.ServiceProcess.ServiceBase[] { new EStockCardAlertSrvScheduler() };
			System.ServiceProcess.ServiceBase.Run(ServicesToRun);
		}

		//Required by the Component Designer
		private System.ComponentModel.IContainer components;
		
		private clsAlertScanner m_clsAlertScanner;

		private DateTime m_dtscantime;

		public EStockCardAlertSrvScheduler()
		{
			m_bScanned = false;
			//This call is required by the Component Designer.
			InitializeComponent();
		}

		private string m_datetimeConst;
		/// <summary>
		/// True once a scan has run for the current day, which keeps the loop from scanning again
		/// inside the same window.
		/// </summary>
		private bool m_bScanned;

		/// <summary>
		/// Date of the last successful scan. It stays at DateTime.MinValue until the first scan and
		/// is read only in the log text and the IsDate check.
		/// </summary>
		private DateTime m_strLastDate;

		// NOTE: The following procedure is required by the Component Designer
		// It can be modified using the Component Designer.
		// Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.AutoLog = false;
			this.ServiceName = "AlertService";
		}

		protected override void OnStart(string[] args)
		{
			
			// Creates the event source if it doesn't exists

			if (!EventLog.SourceExists("EStockCardAlertService")) {
				EventLog.CreateEventSource("EStockCardAlertService", "EStockCardAlertService Log");
			}
			EventLog.WriteEntry("EStockCardAlertService Log", "This is log on", EventLogEntryType.Information);
			
			// Start a thread to do work
			t = new System.Threading.Thread(new System.Threading.ParameterizedThreadStart(EventAction));
			t.IsBackground = true;
			t.Start();
			
		
		}

		protected override void OnStop()
		{
			EventLog.WriteEntry("EStockCardAlertService Log", "This is log off", EventLogEntryType.Information);
		}

		System.Threading.Thread t = null;

		private void EventAction(object sender)
		{
            // The loop has no exit. OnStop only writes a log entry; the thread is a background thread, so it ends with the service.
            while (true) {
                try {
                    // A new scanner is built on every pass, so g_SQLServerServiceName and
                    // GetScanDateTime are read again each time.
                    m_clsAlertScanner = new clsAlertScanner();

                    System.ServiceProcess.ServiceController sqlController;
                    sqlController = new System.ServiceProcess.ServiceController
                        (m_clsAlertScanner.g_SQLServerServiceName);
                    // No scan is tried unless the SQL Server service reports Running; otherwise
                    // the thread waits a minute and checks again.
                    if (sqlController.Status == System.ServiceProcess.ServiceControllerStatus.Running) {
                        DateTime dt;
                        if (Information.IsDate(m_strLastDate)) {
                            // The scanner's answer replaces m_bScanned before the window test, so
                            // on each pass IsTodayEventScanned decides whether today counts as
                            // scanned.
                            if (!(m_clsAlertScanner.IsTodayEventScanned())) {
                                m_bScanned = false;
                            } else {
                                m_bScanned = true;
                            }
                        }
                        dt = m_clsAlertScanner.GetScanDateTime();
                        if (Information.IsDate(dt)) {
                            // Only the time of day is compared. A scan time of 08:00 gives a
                            // window of 08:00 to 08:10 inclusive. With 23:55 the upper bound
                            // becomes 24:05, which TimeOfDay never reaches, so the window ends at
                            // midnight.
                            if (DateAndTime.Now.TimeOfDay >= dt.TimeOfDay & DateAndTime.Now.TimeOfDay <= dt.
                                TimeOfDay.Add(TimeSpan.FromMinutes(10)) & !m_bScanned) {
                                EventLog.WriteEntry("EStockCardAlertService Log", "Alert Scanner Up - Current Date: " + Conversions
                                    .ToString(DateAndTime.Now.Date) + " Last Scanned Date: " + Conversions
                                    .ToString(m_strLastDate), EventLogEntryType.Information);
                                if (m_clsAlertScanner.ScanAlertEvents()) {
                                    EventLog.WriteEntry("EStockCardAlertService Log", "Events Scanned", EventLogEntryType.Information);
                                    // Recording today's date and setting m_bScanned stop further
                                    // scans for the rest of the window.
                                    m_strLastDate = DateAndTime.Now.Date;
                                    m_bScanned = true;
                                    // Mail goes out only after a successful scan and only when
                                    // IsEmailMsgEnable is true; a failed send writes no log entry.
                                    if (m_clsAlertScanner.IsEmailMsgEnable()) {
                                        if (m_clsAlertScanner.SendAlertMsgToMailBox()) {
                                            EventLog.WriteEntry("EStockCardAlertService Log", "Email sent", EventLogEntryType.Information);
                                        }
                                    }
                                    EventLog.WriteEntry("EStockCardAlertService Log", "Thread going to sleep...", EventLogEntryType.Information);
                                    System.Threading.Thread.Sleep(60000);
                                } else {
                                    // A failed scan leaves m_bScanned false, so the next pass
                                    // retries while still inside the window.
                                    m_bScanned = false;
                                    System.Threading.Thread.Sleep(60000);
                                }
                            } else {
                                System.Threading.Thread.Sleep(60000);
                            }
                        }
                    } else {
                        System.Threading.Thread.Sleep(60000);
                    }
                } catch (Exception ex) {
                    // Any exception is logged with a fixed message and no details, then the loop
                    // waits a minute and continues, so one failure does not end the thread.
                    EventLog.WriteEntry("EStockCardAlertService Log", "Run Scanning Event Exception", EventLogEntryType.Information);
                    System.Threading.Thread.Sleep(60000);
                }
            }
		}
	}
}
