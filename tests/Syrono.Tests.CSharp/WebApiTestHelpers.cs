using System;
using System.Collections.Generic;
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
    /// What the tests of the Web API that run-tests.sh starts (hosting/start-webapi.sh) share: its
    /// client, SQL on the databases, API users with their passwords set the way api/System/Login
    /// checks them (StandardObject.CalculateMD5(EncryptBS(password, the key of SystemController))),
    /// and POSTs of JSON with the header "token: UserName#Token" of the login.
    /// </summary>
    static class WebApi
    {
        public static readonly Uri Address = new Uri("http://127.0.0.1:8081/");
        public static readonly HttpClient Client = new HttpClient { BaseAddress = Address };

        static SqlConnection Open(string catalog)
        {
            var con = new SqlConnection("Data Source=127.0.0.1,1433;Initial Catalog=" + catalog + ";User ID=sa;Password=sa");
            con.Open();
            return con;
        }

        static SqlCommand Command(SqlConnection con, string sql, object[] values)
        {
            var cmd = new SqlCommand(sql, con);
            for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i]);
            return cmd;
        }

        /// <summary>Runs SQL on ERP with the values as @p0, @p1, …</summary>
        public static void Execute(string sql, params object[] values)
        {
            using (var con = Open("ERP")) Command(con, sql, values).ExecuteNonQuery();
        }

        /// <summary>The rows of a query on the database catalog.</summary>
        public static List<object[]> Query(string catalog, string sql, params object[] values)
        {
            using (var con = Open(catalog))
            using (var reader = Command(con, sql, values).ExecuteReader())
            {
                var rows = new List<object[]>();
                while (reader.Read())
                {
                    var row = new object[reader.FieldCount];
                    reader.GetValues(row);
                    rows.Add(row);
                }
                return rows;
            }
        }

        /// <summary>Makes (anew) the API user userName of employee empCode.</summary>
        public static void MakeUser(string userName, string password, string empCode)
        {
            string key = (string)typeof(SystemController).GetField("SystemPassword", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(new SystemController());
            var std = new StandardObject();
            Execute("DELETE FROM VS4TUserEmployee WHERE TUsETUsrID IN (SELECT TUsrID FROM VS4TUser WHERE TUsrName = @p0)", userName);
            Execute("DELETE FROM VS4TUser WHERE TUsrName = @p0", userName);
            Execute("INSERT INTO VS4TUser (TUsrName, TUsrPassword) VALUES (@p0, @p1)", userName, std.CalculateMD5(std.EncryptBS(password, key)));
            Execute("INSERT INTO VS4TUserEmployee (TUsETUsrID, TUsETEmpCode) SELECT TUsrID, @p1 FROM VS4TUser WHERE TUsrName = @p0", userName, empCode);
        }

        /// <summary>The answer of api/System/Login.</summary>
        public static JObject Login(string userName, string password)
        {
            var body = new JObject { ["UserName"] = userName, ["Password"] = password };
            return JObject.Parse(Post("api/System/Login", body.ToString(), null).Content.ReadAsStringAsync().Result);
        }

        /// <summary>The token header's value, "UserName#Token", of a new login.</summary>
        public static string Token(string userName, string password)
        {
            return userName + "#" + Login(userName, password)["Token"];
        }

        public static HttpResponseMessage Post(string path, string json, string token)
        {
            var request = new HttpRequestMessage(HttpMethod.Post, path) { Content = new StringContent(json, Encoding.UTF8, "application/json") };
            if (token != null) request.Headers.Add("token", token);
            return Client.SendAsync(request).Result;
        }

        /// <summary>The JSON answer of a POST that must succeed.</summary>
        public static JToken Answer(string path, string json, string token)
        {
            var response = Post(path, json, token);
            string body = response.Content.ReadAsStringAsync().Result;
            Assert.True(response.IsSuccessStatusCode, body);
            return JToken.Parse(body);
        }
    }
}
