/*
 * Seeds one company's alert options, one alert over two items, a mail recipient and stock rows,
 * then drives clsAlertScanner through the once-a-day check, the scan and the mail send. It checks
 * the alert messages written to the database and the mails received. Each test gets a fresh
 * database and mail server from the constructor, and Dispose tears them down. Exec and Column
 * reach the database directly, apart from the scanner.
 */
using System;
using System.Data.SqlClient;
using System.Linq;
using Chronos.EStockCard.ClsLibraryEStockCardService;
using TestSupport;
using Xunit;

namespace eStockCardAlertService.Tests
{
    // The daily pass of EStockCardAlertSrvScheduler.EventAction, against the SQL Server stand-in
    // (answering as LOCALHOST\ESTOCKCARD3) and the SMTP stand-in.
    public class AlertScanTests : IDisposable
    {
        private readonly SqlServerStandIn _sql = new SqlServerStandIn(browser: true);
        private readonly SmtpStandIn _smtp = new SmtpStandIn();

        public AlertScanTests()
        {
            // The scan time is today at the current hour and minute with the seconds dropped. For
            // example, 14:37:52 is stored as 14:37:00, so the window asserted in ServicePass runs
            // to 14:47:00 and the test falls inside it.
            DateTime now = DateTime.Now;
            Exec("INSERT INTO tbleStockAlertOption (intCompanyId, bEnableMailSend, bEnableWkstnSend, dtmScanTime, strSMTPServer, strPortNo, " +
                 "strEmailSubject, strDisplayName, strEmailAddress, strUserID, strPassword) VALUES (1, 1, 1, @t, '127.0.0.1', @port, " +
                 "'Stock alerts', 'eStockCard', 'alerts@example.test', NULL, NULL)",
                 ("@t", now.Date.Add(new TimeSpan(now.Hour, now.Minute, 0))), ("@port", _smtp.Port.ToString()));
            // The item, parameter and recipient rows point at Alert_ID 1, and every row uses
            // company 1, as the option row does.
            Exec("INSERT INTO tbl_Alert (Activate, EventCode, EventName, CreatorUserID, Status_ID, Company_ID) VALUES (1, 'LOWSTOCK', 'Low stock', 'admin', 1, 1)");
            Exec("INSERT INTO tbl_AlertItem (Alert_ID, Item_ID, ItemCode, Status_ID, Company_ID) VALUES (1, 1, 'A100', 1, 1)");
            Exec("INSERT INTO tbl_AlertItem (Alert_ID, Item_ID, ItemCode, Status_ID, Company_ID) VALUES (1, 2, 'B200', 1, 1)");
            Exec("INSERT INTO tbl_AlertParameter (Alert_ID, Parameter1, Status_ID, Company_ID) VALUES (1, 10, 1, 1)");
            Exec("INSERT INTO tbl_AlertUserEmailLink (Alert_ID, userid, email, Status_ID, Company_ID) VALUES (1, 'buyer', 'buyer@example.test', 1, 1)");
            Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, intCompanyID, SIItemReorder) VALUES ('A100', 1, 2)");
            Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, intCompanyID, SIItemReorder) VALUES ('B200', 1, 2)");
            // A100 and B200 differ only in item code and quantity (4 against 50). The expectation
            // that only A100 is reported rests on that difference.
            Exec("INSERT INTO StockTable (ItemCode, CompanyID, Quantity, Status) VALUES ('A100', 1, 4, 0)");
            Exec("INSERT INTO StockTable (ItemCode, CompanyID, Quantity, Status) VALUES ('B200', 1, 50, 0)");
        }

        // One pass as the service runs it once the database service is up.
        private static bool ServicePass(clsAlertScanner scanner)
        {
            // A pass that finds today already scanned stops here and returns false.
            if (scanner.IsTodayEventScanned()) return false;
            DateTime dt = scanner.GetScanDateTime();
            TimeSpan now = DateTime.Now.TimeOfDay;
            Assert.True(now >= dt.TimeOfDay && now <= dt.TimeOfDay.Add(TimeSpan.FromMinutes(10)));
            Assert.True(scanner.ScanAlertEvents());
            // Mail goes out only when the options enable it, and the pass reports true only if the
            // send also succeeds.
            return scanner.IsEmailMsgEnable() && scanner.SendAlertMsgToMailBox();
        }

        [Fact]
        public void ScanDueNowWritesMessagesAndMailsThem()
        {
            Assert.True(ServicePass(new clsAlertScanner()));

            // Only A100 should yield a message row. The single mail must carry the seeded
            // recipient and subject and name A100 but not B200.
            Assert.Equal(new[] { "A100" }, Column("SELECT item_code FROM VW_alert_message_Inventory WHERE alert_company_id = 1"));
            string mail = Assert.Single(_smtp.Messages());
            Assert.Contains("buyer@example.test", mail);
            Assert.Contains("Subject: Stock alerts", mail);
            Assert.Contains("A100", mail);
            Assert.DoesNotContain("B200", mail);
        }

        [Fact]
        public void SecondScanTheSameDaySendsNothing()
        {
            // The first pass marks today as scanned, and a new scanner must read that mark from
            // the database. A rescan must then neither add message rows nor send mail again.
            ServicePass(new clsAlertScanner());
            var again = new clsAlertScanner();

            Assert.True(again.IsTodayEventScanned());
            Assert.True(again.ScanAlertEvents());
            Assert.False(again.SendAlertMsgToMailBox());
            Assert.Single(Column("SELECT item_code FROM VW_alert_message_Inventory"));
            Assert.Single(_smtp.Messages());
        }

        private void Exec(string sql, params (string name, object value)[] args)
        {
            using (var cn = new SqlConnection(_sql.ConnectionString()))
            using (var cmd = new SqlCommand(sql, cn))
            {
                // AddWithValue infers each parameter's type from its value, so the DateTime and
                // the port string go in typed.
                foreach (var a in args) cmd.Parameters.AddWithValue(a.name, a.value);
                cn.Open();
                cmd.ExecuteNonQuery();
            }
        }

        private string[] Column(string sql)
        {
            using (var cn = new SqlConnection(_sql.ConnectionString()))
            using (var cmd = new SqlCommand(sql, cn))
            {
                cn.Open();
                using (var rd = cmd.ExecuteReader())
                {
                    var list = new System.Collections.Generic.List<string>();
                    while (rd.Read()) list.Add(rd[0].ToString());
                    return list.ToArray();
                }
            }
        }

        public void Dispose()
        {
            _smtp.Dispose();
            _sql.Dispose();
            SqlConnection.ClearAllPools(); // the next test's stand-in answers under the same instance name
        }
    }
}
