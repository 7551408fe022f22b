/*
 * Drives the quotation and sale order actions over HTTP and then reads the rows they leave in the
 * ERP database. The static constructor seeds the employee, the user and the book, deletes earlier
 * documents under the test number patterns, and only then logs in, so every test shares one token
 * of user sob1. Quotation, SaleOrder and Process build the request bodies. Post and Answer send
 * them, and Rows flattens the query results into one string that a test compares whole. Each test
 * works on document numbers of its own (QT-TSB-1 to 3, SO-TSB-1 to 4), and GetCode is the only
 * test that uses the generated July 2031 numbers.
 */
using System;
using System.Linq;
using System.Net;
using System.Net.Http;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Syrono.Tests
{
    /// <summary>
    /// The quotation API (SOB1) and the sale order API (SOB5) of the Web API that run-tests.sh starts,
    /// called as their client calls them: after api/System/Login, a POST of the JSON the actions read,
    /// with the header token "UserName#Token". Its documents are dated July 2031 (numbers QT3107-…, and
    /// TB3107-… of the test's book TSB with document code TB) or carry numbers of their own (…-TSB-…).
    /// </summary>
    public class QuotationAndSaleOrderApiTests
    {
        /// <summary>
        /// Set once, after the user sob1 exists. Because every request sends it, sob1 is what the
        /// create and edit code columns hold in the assertions.
        /// </summary>
        static readonly string Token;

        /// <summary>The rows of a query, fields joined by |, rows by ; (dates as yyyy-MM-dd).</summary>
        static string Rows(string sql, params object[] values)
        {
            // Dates lose their time of day, so a stored midnight compares as "2031-07-10". Other
            // values go through Convert.ToString, so a null column becomes an empty field (the
            // trailing "|" of "1|1|"), and decimals appear at their stored scale, as in 300.0000.
            return string.Join(";", WebApi.Query("ERP", sql, values).Select(row => string.Join("|", row.Select(value =>
                value is DateTime d ? d.ToString("yyyy-MM-dd") : Convert.ToString(value)))));
        }

        /// <summary>API user sob1 of employee SOB1 (branch 00), the book TSB, no documents of the tests.</summary>
        static QuotationAndSaleOrderApiTests()
        {
            // Deleting before inserting lets the constructor run again on a database that already
            // has the employee. Branch 00 is what the saved documents later show as their branch.
            WebApi.Execute("DELETE FROM VS4TEmployee WHERE TEmpCode = 'SOB1'");
            WebApi.Execute("INSERT INTO VS4TEmployee (TEmpCode, TEmpFullName, TEmpTBraCode) VALUES ('SOB1', 'Sales Api', '00')");
            // The user name and password here must match the ones the token is fetched with at the
            // end of the constructor.
            WebApi.MakeUser("sob1", "pw-sob1", "SOB1");
            // Doc code TB of book TSB is the prefix GetCode gives sale orders of this book, as in
            // TB3107-0001.
            WebApi.Execute("DELETE FROM VS4TSOBook WHERE TSBKCode = 'TSB'");
            WebApi.Execute("INSERT INTO VS4TSOBook (TSBKCode, TSBKName, TSBKDocCode) VALUES ('TSB', 'Test book', 'TB')");
            // Both the generated July 2031 numbers and the tests' own numbers are cleared, lines
            // before heads, so no line is left under a removed head.
            foreach (var no in new[] { "QT3107-%", "QT-TSB-%" }) {
                WebApi.Execute("DELETE FROM VS4TQuotationMB WHERE TQuBTQuoNo LIKE @p0", no);
                WebApi.Execute("DELETE FROM VS4TQuotation WHERE TQuoNo LIKE @p0", no);
            }
            // Deliveries, then lines, then heads: each level is removed before the level it hangs
            // from.
            foreach (var no in new[] { "TB3107-%", "SO-TSB-%" }) {
                WebApi.Execute("DELETE FROM VS4TSODelivery WHERE TMDSTSOBTSODNo LIKE @p0", no);
                WebApi.Execute("DELETE FROM VS4TSOMB WHERE TSOBTSODNo LIKE @p0", no);
                WebApi.Execute("DELETE FROM VS4TSO WHERE TSODNo LIKE @p0", no);
            }
            // Fetched last because the login needs the user created above.
            Token = WebApi.Token("sob1", "pw-sob1");
        }

        /// <summary>
        /// Gives the raw response, for tests that check a status code instead of an answer.
        /// </summary>
        static HttpResponseMessage Post(string path, JObject body) { return WebApi.Post("api/" + path, body.ToString(), Token); }

        /// <summary>
        /// Gives the parsed answer. Both helpers prefix "api/" to the controller path.
        /// </summary>
        static JToken Answer(string path, JObject body) { return WebApi.Answer("api/" + path, body.ToString(), Token); }

        static string GetCode(string controller, JObject document)
        {
            // runMode ADD with manualDocNo false asks for a generated number. Only the head fields
            // (book, date, customer, project) are sent, without lines.
            return (string)Answer(controller + "/GetCode", new JObject { ["runMode"] = "ADD", ["manualDocNo"] = false, ["formData"] = document });
        }

        /// <summary>The form of a quotation as the client posts it: dates in UTC, as a browser at UTC+7 sends midnight.</summary>
        static JObject Quotation(string pk, string no, params string[] products)
        {
            // Line i is used on "2031-07-0{i+1}T17:00Z", which is midnight of the next day at
            // UTC+7, so the first line is stored as 2031-07-02. Its quantity is i+1 and its price
            // is 100. The single date digit limits a form to nine products.
            var lines = new JArray(products.Select((code, i) => new JObject { ["TQuBTPOSCode"] = code, ["TQuBUseDate"] = "2031-07-0" + (i + 1) + "T17:00:00.000Z", ["TQuBQuantity"] = i + 1, ["TQuBPrice"] = 100 }));
            // An empty quotation book makes GetCode give the QT prefix. The head date
            // 2031-07-09T17:00Z is stored as 2031-07-10. The grand total is a fixed 300 whatever
            // lines are given.
            var head = new JObject { ["TQuoNo"] = no, ["TQuoTQBkCode"] = "", ["TQuoTPrjCode"] = "", ["TQuoTARNCode"] = "CUS001", ["TQuoDate"] = "2031-07-09T17:00:00.000Z",
                ["TQuoDueDate"] = "2031-08-08T17:00:00.000Z", ["TQuoDeliveryDate"] = "2031-07-19T17:00:00.000Z", ["TQuoGrandTotal"] = 300, ["TQuoExchangeRate"] = 1 };
            // PK_TQuoNo names the stored document: empty posts a new one, equal to TQuoNo updates
            // it, and a different TQuoNo renumbers it (QT-TSB-1 to QT-TSB-1R).
            return new JObject { ["programId"] = "SOB1", ["formData"] = new JObject { ["PK_TQuoNo"] = pk, ["VS4TQuotation"] = head, ["VS4TQuotationMB"] = lines } };
        }

        static JObject SaleOrder(string pk, string no, params string[] products)
        {
            // Unit BOX with factor 12 makes each delivery's base quantity 12 times the line
            // quantity, so 1 and 2 give 12 and 24.
            var lines = new JArray(products.Select((code, i) => new JObject { ["TSOBTPOSCode"] = code, ["TSOBPOSName"] = "Product " + code, ["TSOBTUntCode"] = "BOX", ["TSOBUnitFactor"] = 12,
                ["TSOBUseDate"] = "2031-07-0" + (i + 1) + "T17:00:00.000Z", ["TSOBQuantity"] = i + 1, ["TSOBTotalArrear"] = i + 1, ["TSOBPrice"] = 100 }));
            // An exchange rate of 0 is kept as 0.0000 on a new order but stored as 1.0000 when an
            // existing order is posted again.
            var head = new JObject { ["TSODNo"] = no, ["TSODTSBkCode"] = "TSB", ["TSODTPrjCode"] = "", ["TSODTARNCode"] = "CUS001", ["TSODDate"] = "2031-07-09T17:00:00.000Z",
                ["TSODDueDate"] = "2031-08-08T17:00:00.000Z", ["TSODDeliveryDate"] = "2031-07-19T17:00:00.000Z", ["TSODGrandTotal"] = 300, ["TSODExchangeRate"] = 0 };
            return new JObject { ["programId"] = "SOB5", ["formData"] = new JObject { ["PK_TSODNo"] = pk, ["VS4TSO"] = head, ["VS4TSOMB"] = lines } };
        }

        /// <summary>
        /// The field prefix is TQuo for the quotation table and TSOD for any other table. A
        /// revision left out is sent as JSON null. empName is the name that the approve, cancel and
        /// edit-by columns receive.
        /// </summary>
        static JObject Process(string action, string table, string no, short? revision = null)
        {
            string key = table == "VS4TQuotation" ? "TQuo" : "TSOD";
            var document = new JObject { [key + "No"] = no, [key + "Revision"] = revision };
            return new JObject { ["programId"] = "SO", ["empName"] = "Sales Api", ["formData"] = new JObject { ["processAction"] = action, [table] = document } };
        }

        [Fact]
        public void GetCodeGivesTheNextNumberOfTheBookAndMonth()
        {
            // The date has no time zone here, so it stays in July 2031, and the number reads QT +
            // 31 + 07 + a four-digit counter.
            var quotation = new JObject { ["VS4TQuotation"] = new JObject { ["TQuoTQBkCode"] = "", ["TQuoDate"] = "2031-07-10T00:00:00", ["TQuoTARNCode"] = "CUS001", ["TQuoTPrjCode"] = "" } };
            Assert.Equal("QT3107-0001", GetCode("SOB1", quotation));
            // Posting a document under the given number uses it up, so the next GetCode moves to
            // 0002.
            Answer("SOB1/Post", Quotation("", "QT3107-0001", "PDT001", "PDT002"));
            Assert.Equal("QT3107-0002", GetCode("SOB1", quotation));

            var order = new JObject { ["VS4TSO"] = new JObject { ["TSODTSBkCode"] = "TSB", ["TSODDate"] = "2031-07-10T00:00:00", ["TSODTARNCode"] = "CUS001", ["TSODTPrjCode"] = "" } };
            // Book TSB replaces QT with its doc code TB. The counter is kept per book, so it
            // starts again at 0001.
            Assert.Equal("TB3107-0001", GetCode("SOB5", order));
            Answer("SOB5/PostVS4TSOSKUC", SaleOrder("", "TB3107-0001", "PDT001", "PDT002"));
            Assert.Equal("TB3107-0002", GetCode("SOB5", order));
        }

        [Fact]
        public void PostSavesAQuotationWithItsLinesAndUpdatesAnExistingOne()
        {
            // Post answers with the number it saved.
            Assert.Equal("QT-TSB-1", (string)Answer("SOB1/Post", Quotation("", "QT-TSB-1", "PDT001", "PDT002")));
            // All three dates come out one day after the posted UTC values. Branch 00 comes from
            // employee SOB1, the creator is sob1, and the approve status starts at 0.
            Assert.Equal("2031-07-10|2031-08-09|2031-07-20|00|-|01|sob1|0|300.0000",
                Rows("SELECT TQuoDate, TQuoDueDate, TQuoDeliveryDate, TQuoTBraCode, TQuoTRCACode, TQuoTDStCode, TQuoCreateBy, TQuoApproveStatus, TQuoGrandTotal FROM VS4TQuotation WHERE TQuoNo = 'QT-TSB-1'"));
            // Lines are numbered from 1 in the posted order, and each keeps its use date and
            // quantity.
            Assert.Equal("1|PDT001|2031-07-02|1;2|PDT002|2031-07-03|2",
                Rows("SELECT TQuBLn, TQuBTPOSCode, TQuBUseDate, TQuBQuantity FROM VS4TQuotationMB WHERE TQuBTQuoNo = 'QT-TSB-1' ORDER BY TQuBLn"));

            // Same key and same number means an update. The three new lines replace the two stored
            // ones instead of being added to them.
            var edited = Quotation("QT-TSB-1", "QT-TSB-1", "PDT002", "PDT001", "PDT002");
            edited["formData"]["VS4TQuotation"]["TQuoRefNo"] = "PO-1";
            Assert.Equal("QT-TSB-1", (string)Answer("SOB1/Post", edited));
            Assert.Equal("PO-1", Rows("SELECT TQuoRefNo FROM VS4TQuotation WHERE TQuoNo = 'QT-TSB-1'"));
            Assert.Equal("1|PDT002;2|PDT001;3|PDT002", Rows("SELECT TQuBLn, TQuBTPOSCode FROM VS4TQuotationMB WHERE TQuBTQuoNo = 'QT-TSB-1' ORDER BY TQuBLn"));

            // A new number under the old key renumbers the document. The join over "QT-TSB-1%"
            // finds only QT-TSB-1R with its single line, so no row is left under QT-TSB-1.
            Assert.Equal("QT-TSB-1R", (string)Answer("SOB1/Post", Quotation("QT-TSB-1", "QT-TSB-1R", "PDT001")));
            Assert.Equal("QT-TSB-1R|1|PDT001", Rows("SELECT TQuoNo, TQuBLn, TQuBTPOSCode FROM VS4TQuotation JOIN VS4TQuotationMB ON TQuBTQuoNo = TQuoNo WHERE TQuoNo LIKE 'QT-TSB-1%'"));
        }

        [Fact]
        public void PostVS4TSOSKUCSavesASaleOrderWithLinesAndDeliveriesAndUpdatesAnExistingOne()
        {
            // Saved through the SKUC action, which also writes the delivery rows checked below.
            Assert.Equal("SO-TSB-1", (string)Answer("SOB5/PostVS4TSOSKUC", SaleOrder("", "SO-TSB-1", "PDT001", "PDT002")));
            Assert.Equal("2031-07-10|2031-08-09|00|-|sob1|0|0.0000",
                Rows("SELECT TSODDate, TSODDueDate, TSODTBraCode, TSODTRCACode, TSODCreateBy, TSODApproveStatus, TSODExchangeRate FROM VS4TSO WHERE TSODNo = 'SO-TSB-1'"));
            Assert.Equal("1|PDT001|2031-07-02;2|PDT002|2031-07-03", Rows("SELECT TSOBLn, TSOBTPOSCode, TSOBUseDate FROM VS4TSOMB WHERE TSOBTSODNo = 'SO-TSB-1' ORDER BY TSOBLn"));
            // One delivery (TMDSLn 1) per order line. TMDSQuantityBase is quantity times unit
            // factor: 1 × 12 = 12 and 2 × 12 = 24.
            Assert.Equal("1|1|PDT001|1|12;2|1|PDT002|2|24", Rows("SELECT TMDSTSOBLn, TMDSLn, TMDSProductCode, TMDSQuantity, TMDSQuantityBase FROM VS4TSODelivery WHERE TMDSTSOBTSODNo = 'SO-TSB-1' ORDER BY TMDSTSOBLn"));

            // Posting the order again stores exchange rate 0 as 1.0000, unlike the first save.
            Assert.Equal("SO-TSB-1", (string)Answer("SOB5/PostVS4TSOSKUC", SaleOrder("SO-TSB-1", "SO-TSB-1", "PDT002", "PDT001", "PDT002")));
            Assert.Equal("1.0000", Rows("SELECT TSODExchangeRate FROM VS4TSO WHERE TSODNo = 'SO-TSB-1'"));
            Assert.Equal("1|PDT002;2|PDT001;3|PDT002", Rows("SELECT TSOBLn, TSOBTPOSCode FROM VS4TSOMB WHERE TSOBTSODNo = 'SO-TSB-1' ORDER BY TSOBLn"));
            // The deliveries are rewritten to follow the three new lines.
            Assert.Equal("1|PDT002;2|PDT001;3|PDT002", Rows("SELECT TMDSTSOBLn, TMDSProductCode FROM VS4TSODelivery WHERE TMDSTSOBTSODNo = 'SO-TSB-1' ORDER BY TMDSTSOBLn"));

            // Renumbering a sale order leaves only SO-TSB-1R with its one line, as with the
            // quotation.
            Assert.Equal("SO-TSB-1R", (string)Answer("SOB5/PostVS4TSOSKUC", SaleOrder("SO-TSB-1", "SO-TSB-1R", "PDT001")));
            Assert.Equal("SO-TSB-1R|1|PDT001", Rows("SELECT TSODNo, TSOBLn, TSOBTPOSCode FROM VS4TSO JOIN VS4TSOMB ON TSOBTSODNo = TSODNo WHERE TSODNo LIKE 'SO-TSB-1%'"));
        }

        [Fact]
        public void ApproveStatusShowsTheApproveStateThatApprovingChanges()
        {
            Answer("SOB1/Post", Quotation("", "QT-TSB-2", "PDT001", "PDT002"));
            var query = new JObject { ["programId"] = "SOB1", ["documentNo"] = "QT-TSB-2" };
            // ApproveStatus answers an array of rows, and only the first row is read.
            Assert.Equal(0, (int)Answer("SOB1/ApproveStatus", query)[0]["TQuoApproveStatus"]);
            // Approving stores status 1 and the empName of the Process body as the approver.
            Answer("SOB1/ProcessStatus", Process("approve", "VS4TQuotation", "QT-TSB-2"));
            var quotation = Answer("SOB1/ApproveStatus", query)[0];
            Assert.Equal("1|Sales Api", quotation["TQuoApproveStatus"] + "|" + quotation["TQuoApproveBy"]);

            Answer("SOB5/PostVS4TSOSKUC", SaleOrder("", "SO-TSB-2", "PDT001", "PDT002"));
            query = new JObject { ["programId"] = "SOB5", ["documentNo"] = "SO-TSB-2" };
            Assert.Equal(0, (int)Answer("SOB5/ApproveStatus", query)[0]["TSODApproveStatus"]);
            Answer("SOB5/ProcessStatus", Process("approve", "VS4TSO", "SO-TSB-2"));
            var order = Answer("SOB5/ApproveStatus", query)[0];
            Assert.Equal("1|Sales Api", order["TSODApproveStatus"] + "|" + order["TSODApproveBy"]);
        }

        [Fact]
        public void ProcessStatusChecksRevisesAndCancels()
        {
            Answer("SOB1/Post", Quotation("", "QT-TSB-3", "PDT001", "PDT002"));
            Answer("SOB1/ProcessStatus", Process("check", "VS4TQuotation", "QT-TSB-3"));
            Answer("SOB1/ProcessStatus", Process("approve", "VS4TQuotation", "QT-TSB-3"));
            // The revision is null until a revise, so its field is empty.
            Assert.Equal("1|1|", Rows("SELECT TQuoConfirmStatus, TQuoApproveStatus, TQuoRevision FROM VS4TQuotation WHERE TQuoNo = 'QT-TSB-3'"));
            // Revising from revision 1 resets the check and the approval to 0, raises the revision
            // to 2, and records sob1 and the empName as editor.
            Answer("SOB1/ProcessStatus", Process("revise", "VS4TQuotation", "QT-TSB-3", 1));
            Assert.Equal("0|0|2|sob1|Sales Api", Rows("SELECT TQuoConfirmStatus, TQuoApproveStatus, TQuoRevision, TQuoEditCode, TQuoEditBy FROM VS4TQuotation WHERE TQuoNo = 'QT-TSB-3'"));
            Answer("SOB1/ProcessStatus", Process("cancelDoc", "VS4TQuotation", "QT-TSB-3"));
            Assert.Equal("1|Sales Api", Rows("SELECT TQuoCancelStatus, TQuoCancelBy FROM VS4TQuotation WHERE TQuoNo = 'QT-TSB-3'"));

            Answer("SOB5/PostVS4TSOSKUC", SaleOrder("", "SO-TSB-3", "PDT001", "PDT002"));
            Answer("SOB5/ProcessStatus", Process("check", "VS4TSO", "SO-TSB-3"));
            // With no revision sent, the sale order's revision becomes 1.
            Answer("SOB5/ProcessStatus", Process("revise", "VS4TSO", "SO-TSB-3"));
            Assert.Equal("0|0|1|sob1", Rows("SELECT TSODConfirmStatus, TSODApproveStatus, TSODRevision, TSODEditCode FROM VS4TSO WHERE TSODNo = 'SO-TSB-3'"));
            Answer("SOB5/ProcessStatus", Process("cancelDoc", "VS4TSO", "SO-TSB-3"));
            // BatchUpdate with only an empty project code answers an empty JSON string. The
            // order's cancel status and revision read the same after it.
            Assert.Equal("\"\"", Answer("SOB5/BatchUpdate", new JObject { ["TPrjCode"] = "" }).ToString(Newtonsoft.Json.Formatting.None));
            Assert.Equal("1|Sales Api|1", Rows("SELECT TSODCancelStatus, TSODCancelBy, TSODRevision FROM VS4TSO WHERE TSODNo = 'SO-TSB-3'"));
        }

        [Fact]
        public void ANewDocumentUnderAnExistingNumberOrAnUnknownNumberGetsTheCodesAnswer()
        {
            Answer("SOB5/PostVS4TSOSKUC", SaleOrder("", "SO-TSB-4", "PDT001", "PDT002"));
            // A new order (empty key) under a number that already exists is refused with 409
            // Conflict, and the lines stored first are left as they were.
            Assert.Equal(HttpStatusCode.Conflict, Post("SOB5/PostVS4TSOSKUC", SaleOrder("", "SO-TSB-4", "PDT002")).StatusCode);
            Assert.Equal("1|PDT001;2|PDT002", Rows("SELECT TSOBLn, TSOBTPOSCode FROM VS4TSOMB WHERE TSOBTSODNo = 'SO-TSB-4' ORDER BY TSOBLn"));

            // An unknown number gives an empty array rather than an error.
            Assert.Empty(Answer("SOB5/ApproveStatus", new JObject { ["programId"] = "SOB5", ["documentNo"] = "SO-TSB-NONE" }));
            // Approving an unknown quotation answers an empty JSON string.
            Assert.Equal("\"\"", Answer("SOB1/ProcessStatus", Process("approve", "VS4TQuotation", "QT-TSB-NONE")).ToString(Newtonsoft.Json.Formatting.None));
        }
    }
}
