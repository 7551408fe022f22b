using System;
using System.Data.SqlClient;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Reflection;
using System.Text;
using Newtonsoft.Json.Linq;
using Syrono.DraneNix;
using Syrono.Web.Controllers;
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
        static readonly HttpClient Api = new HttpClient { BaseAddress = new Uri("http://127.0.0.1:8081/") };

        static void Execute(string sql, params object[] values)
        {
            using (var con = new SqlConnection("Data Source=127.0.0.1,1433;Initial Catalog=ERP;User ID=sa;Password=sa"))
            {
                con.Open();
                var cmd = new SqlCommand(sql, con);
                for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i]);
                cmd.ExecuteNonQuery();
            }
        }

        static ReportApiTests()
        {
            string key = (string)typeof(SystemController).GetField("SystemPassword", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(new SystemController());
            var std = new StandardObject();
            Execute("DELETE FROM VS4TUserEmployee WHERE TUsETUsrID IN (SELECT TUsrID FROM VS4TUser WHERE TUsrName = 'report15')");
            Execute("DELETE FROM VS4TUser WHERE TUsrName = 'report15'");
            Execute("INSERT INTO VS4TUser (TUsrName, TUsrPassword) VALUES ('report15', @p0)", std.CalculateMD5(std.EncryptBS("pw-report15", key)));
            Execute("INSERT INTO VS4TUserEmployee (TUsETUsrID, TUsETEmpCode) SELECT TUsrID, 'ADMIN' FROM VS4TUser WHERE TUsrName = 'report15'");
            Execute("DELETE FROM VS4TSO WHERE TSODNo LIKE 'T15-%'");
            Execute("INSERT INTO VS4TSO (TSODNo, TSODTSBkCode, TSODTRCACode, TSODTPrjCode, TSODTARNCode, TSODDeliveryTo) VALUES " +
                "('T15-0001', 'DM', '-', '-', 'T15CUS', 'Pier one'), ('T15-0002', 'DM', '-', '-', 'T15CUS', 'Pier two'), " +
                "('T15-0003', 'DM', '-', '-', 'T15OTHER', 'Pier three'), ('T15-0004', 'DM', '-', '-', 'CUS001', 'Pier four')");
        }

        static HttpResponseMessage Post(string action, JObject body, string token = null)
        {
            var request = new HttpRequestMessage(HttpMethod.Post, action) { Content = new StringContent(body.ToString(), Encoding.UTF8, "application/json") };
            if (token != null) request.Headers.Add("token", token);
            return Api.SendAsync(request).Result;
        }

        static string Token()
        {
            var login = JObject.Parse(Post("api/System/Login", new JObject { ["UserName"] = "report15", ["Password"] = "pw-report15" }).Content.ReadAsStringAsync().Result);
            return "report15#" + login["Token"];
        }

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
            using (var pdf = PdfDocument.Open(Api.SendAsync(request).Result.Content.ReadAsByteArrayAsync().Result))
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
