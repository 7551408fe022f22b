/*
 * Seeds four sale orders and a report user, then tests two report paths. RenderApi renders a query
 * into a PDF whose file name is fetched again with the same token, and PdfPig reads its text.
 * ReportApi's PostReportAction answers the viewer's model with Parameters and DataSources. The
 * condition "customer=RPTCUS" becomes both a parameter and the @customer value of the query, so it
 * picks RPT-0001 and RPT-0002.
 */
using System.Linq;
using System.Net;
using System.Net.Http;
using Newtonsoft.Json.Linq;
using UglyToad.PdfPig;
using Xunit;

namespace Syrono.Tests
{
    /// <summary>
    /// The report APIs of the Web API that run-tests.sh starts, over the report SO/SOR01
    /// (App_Data/Reports/SO/SOR01.rdl: sale orders of the customer @TSODTARNCode, by default
    /// CUS001). Orders RPT-0001 and RPT-0002 are customer RPTCUS's, RPT-0003 RPTOTHER's, RPT-0004
    /// CUS001's; RenderApi's user is reporter.
    /// </summary>
    public class ReportApiTests
    {
        static ReportApiTests()
        {
            // RenderApi requests carry this user's token. Viewer posts without a token.
            WebApi.MakeUser("reporter", "pw-reporter", "ADMIN");
            // Removing the RPT- orders first makes the four inserts below succeed on every run.
            WebApi.Execute("DELETE FROM VS4TSO WHERE TSODNo LIKE 'RPT-%'");
            WebApi.Execute("INSERT INTO VS4TSO (TSODNo, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODTARNCode, TSODDeliveryTo) VALUES " +
                "('RPT-0001', 'DM', '-', '-', 'RPTCUS', 'Pier one'), ('RPT-0002', 'DM', '-', '-', 'RPTCUS', 'Pier two'), " +
                "('RPT-0003', 'DM', '-', '-', 'RPTOTHER', 'Pier three'), ('RPT-0004', 'DM', '-', '-', 'CUS001', 'Pier four')");
        }

        static HttpResponseMessage Post(string action, JObject body, string token = null)
        {
            return WebApi.Post(action, body.ToString(), token);
        }

        static string Token() { return WebApi.Token("reporter", "pw-reporter"); }

        /// <summary>The viewer's request for the report's data (GetDataSourceCredential), answered with the report model.</summary>
        static JObject Viewer(JObject request)
        {
            request["reportAction"] = "GetDataSourceCredential";
            request["reportPath"] = "SO/SOR01";
            // The reportPath is fixed to SO/SOR01, so each viewer test differs only in its
            // conditions and sqlMain.
            return JObject.Parse(Post("api/ReportApi/PostReportAction", request).Content.ReadAsStringAsync().Result);
        }

        [Fact]
        public void RenderedPdfHoldsTheRowsOfTheQuery()
        {
            string token = Token();
            var render = Post("api/RenderApi/renderPDFReport", new JObject
            {
                ["itemPath"] = "SO/SOR01", ["programId"] = "SOR01", ["conditions"] = "customer=RPTCUS",
                ["sqlMain"] = "SELECT TSODNo, TSODDeliveryTo FROM VS4TSO WHERE TSODTARNCode = @customer ORDER BY TSODNo"
            }, token);
            // The answer is a JSON string holding the name of the rendered file.
            string fileName = (string)JToken.Parse(render.Content.ReadAsStringAsync().Result);
            Assert.EndsWith(".pdf", fileName);
            var request = new HttpRequestMessage(HttpMethod.Get, "api/RenderApi/GetPDFReport/" + fileName);
            // Fetching the file needs the token header as well.
            request.Headers.Add("token", token);
            using (var pdf = PdfDocument.Open(WebApi.Client.SendAsync(request).Result.Content.ReadAsByteArrayAsync().Result))
            {
                // Spaces are removed so the comparison does not depend on how the layout spaces
                // the words.
                string text = string.Concat(pdf.GetPages().Select(p => p.Text)).Replace(" ", "");
                // A header row with the column names, then only RPTCUS's orders in number order:
                // RPT-0003 and RPT-0004 are left out.
                Assert.Equal("TSODNoTSODDeliveryToRPT-0001PieroneRPT-0002Piertwo", text);
            }
        }

        [Fact]
        public void AReportThatDoesNotExistRendersNoFile()
        {
            var render = Post("api/RenderApi/renderPDFReport", new JObject { ["itemPath"] = "SO/NOREPORT", ["sqlMain"] = "SELECT TSODNo FROM VS4TSO", ["conditions"] = "" }, Token());
            // An unknown report path gives 500 and no file name.
            Assert.Equal(HttpStatusCode.InternalServerError, render.StatusCode);
        }

        [Fact]
        public void ViewerAnswersTheRowsOfTheQueryWithTheConditionsAsParameters()
        {
            var model = Viewer(new JObject { ["conditions"] = "customer=RPTCUS", ["sqlMain"] = "SELECT TSODNo FROM VS4TSO WHERE TSODTARNCode = @customer ORDER BY TSODNo" });
            // The parameters hold the conditions string itself, then one parameter for each name
            // in it.
            Assert.Equal("conditions=customer=RPTCUS|customer=RPTCUS", string.Join("|", model["Parameters"].Select(p => p["Name"] + "=" + p["Values"][0])));
            Assert.Equal("SaleOrders", (string)model["DataSources"][0]["Name"]);
            Assert.Equal("RPT-0001|RPT-0002", string.Join("|", model["DataSources"][0]["Value"].Select(r => (string)r["TSODNo"])));
        }

        [Fact]
        public void WithoutConditionsTheViewerRunsTheReportsOwnQueryWithItsDefaultValues()
        {
            // Other orders of CUS001 may exist in the database, so the test only requires RPT-0004
            // and that every row belongs to CUS001.
            var rows = Viewer(new JObject())["DataSources"][0]["Value"].Select(r => (string)r["TSODNo"] + "/" + r["TSODTARNCode"]).ToList();
            Assert.Contains("RPT-0004/CUS001", rows);
            Assert.All(rows, row => Assert.EndsWith("/CUS001", row));
        }

        [Fact]
        public void AQueryThatFailsGivesTheDataSetNoRows()
        {
            var model = Viewer(new JObject { ["sqlMain"] = "SELECT TSODNo FROM NoSuchTable" });
            // A failing query leaves the data set's Value null rather than failing the request.
            Assert.Equal(JTokenType.Null, model["DataSources"][0]["Value"].Type);
        }
    }
}
