/*
 * Acts as a browser on the MVC site at port 8082. Each test logs in when it needs a session, and
 * the cookie container keeps that session across the test's calls. The static constructor seeds
 * COLOSSEUM with two units, two agencies (only RSAG with a contract) and two approved price lists.
 * Book posts seats to InsertSeat and then finds the new order through its day, and Seats reads
 * back each seat and its status. Tests then check the orders, lines and JSON answers.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Text.RegularExpressions;
using UglyToad.PdfPig;
using Xunit;

namespace Syrono.Tests
{
    /// <summary>
    /// A user of the MVC web (Syrono) that run-tests.sh starts (hosting/start-mvc.sh) inside the sales
    /// site's application: logs in on its login page, then calls the actions as its pages do.
    /// Its database is COLOSSEUM: program RSPRG, agency RSAG with a contract and its own price for
    /// seats of product RSVIP; each test books on a day of its own in June 2031.
    /// </summary>
    public class ReservationSiteTests
    {
        /// <summary>
        /// Each test gets a new instance, and so a new cookie container. A test is not logged in
        /// unless it calls LogIn, which the test without a login relies on.
        /// </summary>
        private readonly HttpClient site = new HttpClient(new HttpClientHandler { CookieContainer = new CookieContainer() }) { BaseAddress = new Uri("http://127.0.0.1:8082/") };

        static ReservationSiteTests()
        {
            // The orders are found through their VS4TSO2 rows, so those rows may only be deleted
            // afterwards.
            Execute("DELETE FROM VS4TSO WHERE TSODNo IN (SELECT TSO2TSODNo FROM VS4TSO2 WHERE TSO2TAPNCode='RSAG')");
            Execute("DELETE FROM VS4TSO2 WHERE TSO2TAPNCode='RSAG'");
            // Lines are cleared by the RSPRG unit, which is the program every booking uses.
            Execute("DELETE FROM VS4TSOMB WHERE TSOBTUntCode='RSPRG'");
            Execute("DELETE FROM VS4TUnit WHERE TUntCode IN ('RSPRG', 'RSOTHER')");
            // The Index test expects RSPRG to be listed and RSOTHER not.
            Execute("INSERT INTO VS4TUnit (TUntCode, TUntName, TUntShowSFC) VALUES ('RSPRG', 'Night show', 2), ('RSOTHER', 'Box', 1)");
            Execute("DELETE FROM VS4TAP WHERE TAPNCode IN ('RSAG', 'RSNOCNT')");
            // RSNOCNT gets no contract, and the Index test expects it missing from the agency
            // list.
            Execute("INSERT INTO VS4TAP (TAPNCode, TAPNTAPTCode, TAPNTBsTCode, TAPNTCouCode, TAPNName, TAPNName2) VALUES ('RSAG', '-', '-', 'TH', 'Agency Six', 'Agency Six EN'), ('RSNOCNT', '-', '-', 'TH', 'No contract', 'No contract')");
            Execute("DELETE FROM VS4TAPContract WHERE TCntNo='RSC'");
            // The contract covers all of 2031, which LoadContract answers as 01/01/2031 to
            // 31/12/2031.
            Execute("INSERT INTO VS4TAPContract (TCntNo, TCntTAPNCode, TCntFromDate, TCntToDate) VALUES ('RSC', 'RSAG', '2031-01-01', '2031-12-31')");
            Execute("DELETE FROM VS4TPricelistMB WHERE TPPMTPPLNo IN ('RSALL', 'RSAGENT')");
            Execute("DELETE FROM VS4TPricelist WHERE TPPLNo IN ('RSALL', 'RSAGENT')");
            // RSALL prices RSVIP at 1800 for anyone. RSAGENT prices it at 1500 for agency RSAG
            // only, and the booked lines are expected at 1500.
            Execute("INSERT INTO VS4TPricelist (TPPLNo, TPPLApproveStatus, TPPLCancelStatus, TPPLActiveDate) VALUES ('RSALL', 1, 0, '2020-01-01'), ('RSAGENT', 1, 0, '2020-01-02')");
            Execute("INSERT INTO VS4TPricelistMB (TPPMTPPLNo, TPPMLn, TPPMTPOSCode, TPPMTUntCode, TPPMTARNCode, TPPMTAPNCode, TPPMStatus, TPPMPrice1) VALUES ('RSALL', 1, 'RSVIP', '', '', '', 1, 1800), ('RSAGENT', 1, 'RSVIP', '', '', 'RSAG', 1, 1500)");
        }

        private static List<object[]> Query(string sql, params object[] values) { return WebApi.Query("COLOSSEUM", sql, values); }

        /// <summary>
        /// The rows of the statement are thrown away.
        /// </summary>
        private static void Execute(string sql) { Query(sql); }

        private HttpResponseMessage Send(string action, params string[] fields)
        {
            var form = new Dictionary<string, string>();
            // Fields come as name, value pairs: ("mSONo", "X") posts mSONo=X. A repeated name
            // keeps its last value, and an odd count throws at fields[i + 1].
            for (int i = 0; i < fields.Length; i += 2) form[fields[i]] = fields[i + 1];
            return site.PostAsync(action, new FormUrlEncodedContent(form)).Result;
        }

        private string Post(string action, params string[] fields)
        {
            return Send(action, fields).Content.ReadAsStringAsync().Result;
        }

        /// <summary>Logs in on the sales site's login page, which sets Session("EmpCode").</summary>
        private void LogIn()
        {
            string page = site.GetStringAsync("default.aspx").Result;
            // Collects every hidden input of the login page, as name and decoded value, to post
            // back with the login. The pattern needs the attributes in the order type, name, id,
            // value.
            var form = Regex.Matches(page, "<input type=\"hidden\" name=\"([^\"]+)\" id=\"[^\"]*\" value=\"([^\"]*)\"").Cast<Match>()
                .SelectMany(m => new[] { m.Groups[1].Value, WebUtility.HtmlDecode(m.Groups[2].Value) }).ToList();
            // Adds the user name, password and login button fields as the page's form names them.
            form.AddRange(new[] { "ctl00$MainContent$txtLUserName", "admin", "ctl00$MainContent$txtLpassword", "admin", "ctl00$MainContent$btnLogin", "Log in" });
            // The login counts as done only if the answer contains the main menu.
            Assert.Contains("MainMenu", Post("default.aspx", form.ToArray()));
        }

        /// <summary>Books seats of product RSVIP through agency RSAG on a new order; returns its number.</summary>
        private string Book(int day, params string[] seats)
        {
            // Success is an empty JSON string. The date goes as d/M/yyyy, and seats go as
            // "A1|RSVIP,A2|RSVIP" with their count.
            Assert.Equal("\"\"", Post("Reservation/InsertSeat", "mDate", day + "/6/2031", "mPdt", "RSPRG", "mAP_Agency", "RSAG",
                "mSeat", string.Join(",", seats.Select(s => s + "|RSVIP")), "mGuideName", "Guide", "mTL", "1", "mCountVIPSelect", seats.Length.ToString()));
            // Each test books on its own day, so the highest order number with RSPRG lines on that
            // day is the one just booked.
            return (string)Query("SELECT MAX(TSOBTSODNo) FROM VS4TSOMB WHERE TSOBTUntCode='RSPRG' AND TSOBUseDate=@p0", new DateTime(2031, 6, day))[0][0];
        }

        private string[] Seats(int day)
        {
            // Gives "seat:status" in line order; a cancelled seat keeps its line with status 1.
            return Query("SELECT TSOBCustom1, TSOBStatus FROM VS4TSOMB WHERE TSOBTUntCode='RSPRG' AND TSOBUseDate=@p0 ORDER BY TSOBLn", new DateTime(2031, 6, day))
                .Select(r => r[0] + ":" + r[1]).ToArray();
        }

        [Fact]
        public void IndexListsTheProgramsAndTheAgenciesWithAContract()
        {
            // The Index page is read without logging in.
            string page = site.GetStringAsync("Reservation").Result;
            Assert.Contains("<option value=\"RSPRG\">Night show</option>", page);
            Assert.DoesNotContain("RSOTHER", page);
            Assert.Contains("<option value=\"RSAG\">Agency Six</option>", page);
            Assert.DoesNotContain("RSNOCNT", page);
        }

        [Fact]
        public void Index2KeepsTheChosenOrderInTheSession()
        {
            // A second post without fields answers the same number, which it can only get from the
            // session kept by the cookie.
            Assert.Equal("\"RS-ORDER\"", Post("Reservation/Index2", "mSONo", "RS-ORDER", "mDate", "1/6/2031", "mPdt", "RSPRG"));
            Assert.Equal("\"RS-ORDER\"", Post("Reservation/Index2"));
        }

        [Fact]
        public void InsertSeatBooksTheSeatsOnANewOrderAtTheAgencysPrice()
        {
            LogIn();
            string order = Book(2, "A1", "A2");
            // The login's employee ADMIN, book SD and branch 00 are written to the head, with the
            // custom values 2, 0 and 2.
            Assert.Equal(new object[] { "ADMIN", "SD", "00", "2", "0", "2" },
                Query("SELECT TSODTEmpCode, TSODTSBkCode, TSODTBraCode, TSODCustom3, TSODCustom4, TSODCustom5 FROM VS4TSO WHERE TSODNo=@p0", order).Single());
            Assert.Equal(new object[] { "RSAG", "RSPRG" }, Query("SELECT TSO2TAPNCode, TSO2GuideText FROM VS4TSO2 WHERE TSO2TSODNo=@p0", order).Single());
            // Each seat becomes one line at RSAG's price of 1500, not the 1800 of the list for
            // everyone.
            Assert.Equal(new[] { "1 A1 RSVIP 1500", "2 A2 RSVIP 1500" },
                Query("SELECT TSOBLn, TSOBCustom1, TSOBTPOSCode, TSOBPrice FROM VS4TSOMB WHERE TSOBTSODNo=@p0 ORDER BY TSOBLn", order).Select(r => string.Join(" ", r[0], r[1], r[2], ((decimal)r[3]).ToString("0.##"))));
        }

        [Fact]
        public void InsertSeatOnAnOpenOrderAddsItsSeatsAndCancelsTheSeatsToCancel()
        {
            LogIn();
            string order = Book(3, "B1", "B2");
            // The first number RS-GONE is unknown, and the seats still go on the open order. B3 is
            // added and B1 is marked to cancel.
            Post("Reservation/InsertSeat", "mSONo", "RS-GONE," + order, "mDate", "3/6/2031", "mPdt", "RSPRG", "mAP_Agency", "RSAG",
                "mSeat", "B3|RSVIP", "mSeatCancel", "B1|RSVIP", "mCountVIP", "2", "mCountVIPSelect", "1", "mCountVIPCancel", "1");
            Assert.Equal(new[] { "B1:1", "B2:0", "B3:0" }, Seats(3));
            Assert.Equal(order, Query("SELECT TSOBTSODNo FROM VS4TSOMB WHERE TSOBCustom1='B3' AND TSOBTUntCode='RSPRG'").Single()[0]);
            // The head's TSODCustom5 still reads 2 after one seat was added and one cancelled.
            Assert.Equal("2", Query("SELECT TSODCustom5 FROM VS4TSO WHERE TSODNo=@p0", order).Single()[0]);
            Post("Reservation/InsertSeat", "mSONo", order, "mDate", "3/6/2031", "mPdt", "RSPRG", "mAP_Agency", "RSAG", "mSeat", "B1|RSVIP");
            Post("Reservation/InsertSeat", "mSONo", order, "mDate", "3/6/2031", "mPdt", "RSPRG", "mAP_Agency", "RSAG", "mSeatCancel", "B1|RSVIP");
            Assert.Equal(new[] { "B1:1", "B2:0", "B3:0", "B1:1" }, Seats(3));
        }

        [Fact]
        public void InsertSeatNamingACancelledOrderStartsANewOrder()
        {
            LogIn();
            string order = Book(4, "C1");
            // Once the order is cancelled, naming it again puts C2 on a new order that is not
            // cancelled.
            Post("Reservation/CancelAllSeat", "mSONo", order);
            Post("Reservation/InsertSeat", "mSONo", order, "mDate", "4/6/2031", "mPdt", "RSPRG", "mAP_Agency", "RSAG", "mSeat", "C2|RSVIP");
            string second = (string)Query("SELECT TSOBTSODNo FROM VS4TSOMB WHERE TSOBCustom1='C2' AND TSOBTUntCode='RSPRG'").Single()[0];
            Assert.NotEqual(order, second);
            Assert.Equal(0, Convert.ToInt32(Query("SELECT TSODCancelStatus FROM VS4TSO WHERE TSODNo=@p0", second).Single()[0]));
        }

        [Fact]
        public void InsertSeatWithoutLogInFailsAndBooksNothing()
        {
            // Send is used to read the status code: without a session, InsertSeat answers 500 and
            // writes no lines.
            var response = Send("Reservation/InsertSeat", "mDate", "5/6/2031", "mPdt", "RSPRG", "mAP_Agency", "RSAG", "mSeat", "D1|RSVIP");
            Assert.Equal(HttpStatusCode.InternalServerError, response.StatusCode);
            Assert.Empty(Seats(5));
        }

        [Fact]
        public void LoadSeatAndLoadContractReturnTheSeatsTakenAndTheContract()
        {
            LogIn();
            Book(6, "E1", "E2");
            // TCode is "day,program". Only booked seats come back, in booking order.
            Assert.Equal("[{\"TSOBCustom1\":\"E1\"},{\"TSOBCustom1\":\"E2\"}]", site.GetStringAsync("Reservation/LoadSeat?TCode=6/6/2031,RSPRG").Result);
            // TData is "day,program,agency", and the contract dates come back as dd/MM/yyyy.
            Assert.Equal("[{\"FromDate\":\"01/01/2031\",\"ToDate\":\"31/12/2031\"}]", site.GetStringAsync("Reservation/LoadContract?TData=6/6/2031,RSPRG,RSAG").Result);
        }

        [Fact]
        public void ChkSeatAvaListsTheAskedSeatsThatAreBooked()
        {
            LogIn();
            Book(7, "F1", "F2");
            // Of F2 and F3, only F2 is booked on day 7. On day 8 nothing is booked, so the answer
            // is an empty array.
            Assert.Equal("[{\"TSOBCustom1\":\"F2\"}]", Post("Reservation/ChkSeatAva", "mDate", "7/6/2031", "mPdt", "RSPRG", "mSeat", "F2|RSVIP,F3|RSVIP"));
            Assert.Equal("[]", Post("Reservation/ChkSeatAva", "mDate", "8/6/2031", "mPdt", "RSPRG", "mSeat", "F2|RSVIP"));
        }

        [Fact]
        public void CancelAllSeatCancelsTheOrderAndFreesItsSeats()
        {
            LogIn();
            string order = Book(9, "G1", "G2");
            Post("Reservation/CancelAllSeat", "mSONo", order);
            // Cancelling the whole order sets its cancel status to 1 and every seat's status to 1.
            Assert.Equal(1, Convert.ToInt32(Query("SELECT TSODCancelStatus FROM VS4TSO WHERE TSODNo=@p0", order).Single()[0]));
            Assert.Equal(new[] { "G1:1", "G2:1" }, Seats(9));
            // Cancelled seats no longer count as taken.
            Assert.Equal("[]", site.GetStringAsync("Reservation/LoadSeat?TCode=9/6/2031,RSPRG").Result);
        }

        [Fact]
        public void GetServerTimeAndPostExampleAnswer()
        {
            Assert.Matches(@"^\d\d/\d\d/\d{4} \d\d:\d\d$", site.GetStringAsync("Reservation/GetServerTime").Result);
            // The answer echoes the posted count.
            Assert.Equal("{\"Text\":\"Received and processed 3 successfully.\"}", Post("Reservation/PostExample", "count", "3"));
        }

        [Fact]
        public void RListReturnsTheReservationsAsJson()
        {
            LogIn();
            string order = Book(10, "H1");
            // Posted without fields, RList answers the whole list as Records. The test only checks
            // that the new order's record appears with its agency, English agency name, branch and
            // guide.
            string json = Post("ReservationList/RList");
            Assert.StartsWith("{\"Result\":\"OK\",\"Records\":[", json);
            Assert.Contains("{\"TSODNo\":\"" + order + "\",\"TSO2TAPNCode\":\"RSAG\",\"TAPNName2\":\"Agency Six EN\",\"TSODTBraCode\":\"00\",\"TSODGuideText\":\"Guide\"", json);
        }

        [Fact]
        public void ShowReportReturnsAPdfOfTheOrdersAndTheirLines()
        {
            LogIn();
            // Booked on another day before the asked order, so the report must leave it out.
            string other = Book(12, "K1");
            string order = Book(11, "J1", "J2");
            var response = site.GetAsync("ShowReport/showReport?SONo=" + order).Result;
            // The report comes back as a PDF file, not as JSON.
            Assert.Equal("application/pdf", response.Content.Headers.ContentType.MediaType);
            using (var pdf = PdfDocument.Open(response.Content.ReadAsByteArrayAsync().Result))
            {
                string text = string.Concat(pdf.GetPages().Select(p => p.Text));
                Assert.Contains("TSODNo", text);
                // number, date, price, TSOBPOSCode (InsertSeat fills TSOBTPOSCode, not it), seat
                Assert.Contains(order + "11/06/203100:00:001500J1", text.Replace(" ", ""));
                Assert.Contains(order + "11/06/203100:00:001500J2", text.Replace(" ", ""));
                // The other order's number must not appear anywhere in the report.
                Assert.DoesNotContain(other, text);
            }
        }
    }
}
