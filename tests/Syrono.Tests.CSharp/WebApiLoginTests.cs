using System;
using System.Data.SqlClient;
using System.Net.Http;
using System.Reflection;
using System.Text;
using Newtonsoft.Json.Linq;
using Syrono.DraneNix;
using Syrono.Web.Controllers;
using Xunit;

namespace Syrono.Tests
{
    /// <summary>
    /// api/System/Login of the Web API that run-tests.sh starts (hosting/start-webapi.sh). The users
    /// get their passwords the way the API checks them: StandardObject.CalculateMD5(EncryptBS(password,
    /// the key of SystemController)).
    /// </summary>
    public class WebApiLoginTests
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

        /// <summary>User webapi1 of employee WA1 (branch 00, Head Office); webapi2 of employee WA2, which has no row.</summary>
        static WebApiLoginTests()
        {
            string key = (string)typeof(SystemController).GetField("SystemPassword", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(new SystemController());
            var std = new StandardObject();
            Execute("DELETE FROM VS4TUserEmployee WHERE TUsETEmpCode IN ('WA1', 'WA2')");
            Execute("DELETE FROM VS4TUser WHERE TUsrName IN ('webapi1', 'webapi2')");
            Execute("DELETE FROM VS4TEmployee WHERE TEmpCode = 'WA1'");
            Execute("INSERT INTO VS4TEmployee (TEmpCode, TEmpFullName, TEmpTBraCode) VALUES ('WA1', 'Web Api One', '00')");
            foreach (var user in new[] { "1", "2" })
            {
                Execute("INSERT INTO VS4TUser (TUsrName, TUsrPassword) VALUES (@p0, @p1)", "webapi" + user, std.CalculateMD5(std.EncryptBS("pw-webapi" + user, key)));
                Execute("INSERT INTO VS4TUserEmployee (TUsETUsrID, TUsETEmpCode) SELECT TUsrID, @p0 FROM VS4TUser WHERE TUsrName = @p1", "WA" + user, "webapi" + user);
            }
        }

        static JObject Login(string userName, string password)
        {
            var body = new StringContent(new JObject { ["UserName"] = userName, ["Password"] = password }.ToString(), Encoding.UTF8, "application/json");
            return JObject.Parse(Api.PostAsync("api/System/Login", body).Result.Content.ReadAsStringAsync().Result);
        }

        static string Fields(JObject result, params string[] names)
        {
            return string.Join("|", Array.ConvertAll(names, name => (string)result[name]));
        }

        [Fact]
        public void TheRightPasswordAnswersTheUsersEmployeeAndBranchWithAToken()
        {
            var result = Login("webapi1", "pw-webapi1");
            Assert.Equal("9|webapi1|WA1|Web Api One|00|Head Office", Fields(result, "Type", "UserName", "EmpCode", "EmpName", "BranchCode", "BranchName"));
            Assert.True((int)result["UserID"] > 0);
            Assert.True(Guid.TryParse((string)result["Token"], out _));
        }

        [Fact]
        public void AWrongPasswordOrAnUnknownUserAnswersTheEmptyResult()
        {
            Assert.Equal("0||-9|webapi1|", Fields(Login("webapi1", "pw-webapi2"), "Type", "Token", "UserID", "UserName", "EmpCode"));
            Assert.Equal("0||-9|nobody|", Fields(Login("nobody", "pw-webapi1"), "Type", "Token", "UserID", "UserName", "EmpCode"));
        }

        [Fact]
        public void AUserWhoseEmployeeHasNoRowGetsNoNameOrBranch()
        {
            var result = Login("webapi2", "pw-webapi2");
            Assert.Equal("9|WA2|||", Fields(result, "Type", "EmpCode", "EmpName", "BranchCode", "BranchName"));
            Assert.NotEqual("", (string)result["Token"]);
        }
    }
}
