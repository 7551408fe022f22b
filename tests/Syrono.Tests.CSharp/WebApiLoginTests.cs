/*
 * Checks api/System/Login against four users that the static constructor prepares once for the
 * class. Each case stands for one outcome: a user with an employee and branch, a user whose
 * employee has no row, a disabled user, and a user with no employee link. Fields joins the chosen
 * answer fields with "|", so one assertion compares several fields at once. A missing or null
 * field becomes an empty segment.
 */
using System;
using System.Net;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Syrono.Tests
{
    /// <summary>
    /// api/System/Login of the Web API that run-tests.sh starts (hosting/start-webapi.sh), for users
    /// made as WebApi.MakeUser makes them.
    /// </summary>
    public class WebApiLoginTests
    {
        /// <summary>
        /// User webapi1 of employee WA1 (branch 00, Head Office); webapi2 of employee WA2, which has no
        /// row; webapi3 disabled; webapi4 with no employee link.
        /// </summary>
        static WebApiLoginTests()
        {
            // Deleting first means a rerun starts from the same single WA1 row.
            WebApi.Execute("DELETE FROM VS4TEmployee WHERE TEmpCode = 'WA1'");
            WebApi.Execute("INSERT INTO VS4TEmployee (TEmpCode, TEmpFullName, TEmpTBraCode) VALUES ('WA1', 'Web Api One', '00')");
            // MakeUser recreates each user. webapi2 is linked to WA2, which has no employee row,
            // and webapi4 is linked to WA4 until the link is removed below.
            foreach (var user in new[] { "1", "2", "3", "4" }) WebApi.MakeUser("webapi" + user, "pw-webapi" + user, "WA" + user);
            // MakeUser's insert sets no disable flag, so webapi3 is disabled afterwards.
            WebApi.Execute("UPDATE VS4TUser SET TUsrDisable = 1 WHERE TUsrName = 'webapi3'");
            WebApi.Execute("DELETE FROM VS4TUserEmployee WHERE TUsETEmpCode = 'WA4'");
        }

        static string Fields(JObject result, params string[] names)
        {
            // For example, Fields(result, "Type", "UserName") yields "9|webapi1" for a successful
            // login.
            return string.Join("|", Array.ConvertAll(names, name => (string)result[name]));
        }

        [Fact]
        public void TheRightPasswordAnswersTheUsersEmployeeAndBranchWithAToken()
        {
            var result = WebApi.Login("webapi1", "pw-webapi1");
            // On success Type is 9, and the employee and branch names come from the seeded rows.
            Assert.Equal("9|webapi1|WA1|Web Api One|00|Head Office", Fields(result, "Type", "UserName", "EmpCode", "EmpName", "BranchCode", "BranchName"));
            Assert.True((int)result["UserID"] > 0);
            Assert.True(Guid.TryParse((string)result["Token"], out _));
        }

        [Fact]
        public void AWrongPasswordAnUnknownUserOrAUserWhoMayNotLogInAnswersTheEmptyResult()
        {
            // Every failing case must give the same empty shape: Type 0, an empty Token, UserID
            // -9, the user name echoed back and an empty EmpCode.
            Assert.Equal("0||-9|webapi3|", Fields(WebApi.Login("webapi3", "pw-webapi3"), "Type", "Token", "UserID", "UserName", "EmpCode"));
            Assert.Equal("0||-9|webapi4|", Fields(WebApi.Login("webapi4", "pw-webapi4"), "Type", "Token", "UserID", "UserName", "EmpCode"));
            Assert.Equal("0||-9|webapi1|", Fields(WebApi.Login("webapi1", "pw-webapi2"), "Type", "Token", "UserID", "UserName", "EmpCode"));
            Assert.Equal("0||-9|nobody|", Fields(WebApi.Login("nobody", "pw-webapi1"), "Type", "Token", "UserID", "UserName", "EmpCode"));
        }

        [Fact]
        public void AUserWhoseEmployeeHasNoRowGetsNoNameOrBranch()
        {
            var result = WebApi.Login("webapi2", "pw-webapi2");
            // EmpCode still comes from the user's link, but the name and branch segments stay
            // empty.
            Assert.Equal("9|WA2|||", Fields(result, "Type", "EmpCode", "EmpName", "BranchCode", "BranchName"));
            Assert.NotEqual("", (string)result["Token"]);
        }

        [Fact]
        public void OnlyATokenThatLoginGaveOpensTheSignedInActions()
        {
            // The same body is sent both times, so only the token header differs.
            string json = "{\"customerID\":\"CUS001\",\"formData\":{\"atDate\":\"2024-02-15\"}}";
            Assert.Equal(HttpStatusCode.OK, WebApi.Post("api/Customer/GetCustomer", json, WebApi.Token("webapi1", "pw-webapi1")).StatusCode);
            // This token has the right user name and the form of a Guid, but no login issued it,
            // so the request must be refused.
            Assert.Equal(HttpStatusCode.Unauthorized, WebApi.Post("api/Customer/GetCustomer", json, "webapi1#" + Guid.NewGuid()).StatusCode);
        }
    }
}
