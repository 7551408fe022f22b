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
    /// CUS001). Orders T15-0001 and T15-0002 are customer T15CUS's, T15-0003 T15OTHER's, T15-0004
    /// CUS001's; RenderApi's user is report15.
    /// </summary>
    public class ReportApiTests
    {
        static ReportApiTests()
        {
            WebApi.MakeUser("report15", "pw-report15", "ADMIN");
            WebApi.Execute("DELETE FROM VS4TSO WHERE TSODNo LIKE 'T15-%'");
            WebApi.Execute("INSERT INTO VS4TSO (TSODNo, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODTARNCode, TSODDeliveryTo) VALUES " +
                "('T15-0001', 'DM', '-', '-', 'T15CUS', 'Pier one'), ('T15-0002', 'DM', '-', '-', 'T15CUS', 'Pier two'), " +
                "('T15-0003', 'DM', '-', '-', 'T15OTHER', 'Pier three'), ('T15-0004', 'DM', '-', '-', 'CUS001', 'Pier four')");
        }

        static HttpResponseMessage Post(string action, JObject body, string token = null)
        {
            return WebApi.Post(action, body.ToString(), token);
        }

        static string Token() { return WebApi.Token("report15", "pw-report15"); }

        /// <summary>The viewer's request for the report's data (GetDataSourceCredential), answered with the report model.</summary>
        static JObject Viewer(JObject request)
        {
            request["reportAction"] = "GetDataSourceCredential";
            request["reportPath"] = "SO/SOR01";
            return JObject.Parse(Post("api/ReportApi/PostReportAction", request).Content.ReadAsStringAsync().Result);
        }

        [Fact]
        public void RenderedPdfHoldsTheRowsOfTheQuery()
        {
            string token = Token();
            var render = Post("api/RenderApi/renderPDFReport", new JObject
            {
                ["itemPath"] = "SO/SOR01", ["programId"] = "SOR01", ["conditions"] = "customer=T15CUS",
                ["sqlMain"] = "SELECT TSODNo, TSODDeliveryTo FROM VS4TSO WHERE TSODTARNCode = @customer ORDER BY TSODNo"
            }, token);
            string fileName = (string)JToken.Parse(render.Content.ReadAsStringAsync().Result);
            Assert.EndsWith(".pdf", fileName);
            var request = new HttpRequestMessage(HttpMethod.Get, "api/RenderApi/GetPDFReport/" + fileName);
            request.Headers.Add("token", token);
            using (var pdf = PdfDocument.Open(WebApi.Client.SendAsync(request).Result.Content.ReadAsByteArrayAsync().Result))
            {
                string text = string.Concat(pdf.GetPages().Select(p => p.Text)).Replace(" ", "");
                Assert.Equal("TSODNoTSODDeliveryToT15-0001PieroneT15-0002Piertwo", text);
            }
        }

        [Fact]
        public void AReportThatDoesNotExistRendersNoFile()
        {
            var render = Post("api/RenderApi/renderPDFReport", new JObject { ["itemPath"] = "SO/NOREPORT", ["sqlMain"] = "SELECT TSODNo FROM VS4TSO", ["conditions"] = "" }, Token());
            Assert.Equal(HttpStatusCode.InternalServerError, render.StatusCode);
        }

        [Fact]
        public void ViewerAnswersTheRowsOfTheQueryWithTheConditionsAsParameters()
        {
            var model = Viewer(new JObject { ["conditions"] = "customer=T15CUS", ["sqlMain"] = "SELECT TSODNo FROM VS4TSO WHERE TSODTARNCode = @customer ORDER BY TSODNo" });
            Assert.Equal("conditions=customer=T15CUS|customer=T15CUS", string.Join("|", model["Parameters"].Select(p => p["Name"] + "=" + p["Values"][0])));
            Assert.Equal("SaleOrders", (string)model["DataSources"][0]["Name"]);
            Assert.Equal("T15-0001|T15-0002", string.Join("|", model["DataSources"][0]["Value"].Select(r => (string)r["TSODNo"])));
        }

        [Fact]
        public void WithoutConditionsTheViewerRunsTheReportsOwnQueryWithItsDefaultValues()
        {
            var rows = Viewer(new JObject())["DataSources"][0]["Value"].Select(r => (string)r["TSODNo"] + "/" + r["TSODTARNCode"]).ToList();
            Assert.Contains("T15-0004/CUS001", rows);
            Assert.All(rows, row => Assert.EndsWith("/CUS001", row));
        }

        [Fact]
        public void AQueryThatFailsGivesTheDataSetNoRows()
        {
            var model = Viewer(new JObject { ["sqlMain"] = "SELECT TSODNo FROM NoSuchTable" });
            Assert.Equal(JTokenType.Null, model["DataSources"][0]["Value"].Type);
        }
    }
}
