/*
 * Exercises the live Web API over HTTP: a password grant posted to Token, the values endpoints
 * with and without a bearer token, and the Home pages. The Token and Get helpers block on each
 * request's result, so every test runs synchronously. A token read from the grant's JSON answer is
 * passed straight into Get.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Syrono.Tests
{
    /// <summary>
    /// The Web API that run-tests.sh starts (hosting/start-webapi.sh): /Token's password grant for the
    /// seeded ASP.NET Identity user apiuser (Database/Seed.sql), api/values with and without its
    /// bearer token, and the MVC controller Home.
    /// </summary>
    public class TokenAndValuesTests
    {
        /// <summary>
        /// Redirects are not followed, so the Home test can see the redirect status and its
        /// Location header rather than the page it points to.
        /// </summary>
        private readonly HttpClient api = new HttpClient(new HttpClientHandler { AllowAutoRedirect = false }) { BaseAddress = WebApi.Address };

        HttpResponseMessage Token(string userName, string password)
        {
            // A form-encoded body with grant_type=password, which is the shape of a password grant
            // that the Token endpoint reads.
            var form = new FormUrlEncodedContent(new Dictionary<string, string> { ["grant_type"] = "password", ["username"] = userName, ["password"] = password });
            return api.PostAsync("Token", form).Result;
        }

        HttpResponseMessage Get(string path, string token)
        {
            var request = new HttpRequestMessage(HttpMethod.Get, path);
            // A null token sends no Authorization header at all, while any other string, even a
            // made-up one, goes out as a Bearer token.
            if (token != null) request.Headers.Authorization = new AuthenticationHeaderValue("Bearer", token);
            return api.SendAsync(request).Result;
        }

        [Fact]
        public void TheSeededUsersTokenOpensTheValues()
        {
            var answer = JObject.Parse(Token("apiuser", "Api-pass1").Content.ReadAsStringAsync().Result);
            Assert.Equal("bearer", (string)answer["token_type"]);
            string token = (string)answer["access_token"];
            // The expected bodies are JSON as sent: an array of two strings, then a single string
            // in quotes.
            Assert.Equal("[\"value1\",\"value2\"]", Get("api/values", token).Content.ReadAsStringAsync().Result);
            Assert.Equal("\"value\"", Get("api/values/5", token).Content.ReadAsStringAsync().Result);
        }

        [Fact]
        public void AWrongPasswordOrAnUnknownUserGetsNoToken()
        {
            // A wrong password for a real user and an unknown user must fail the same way: 400
            // with error invalid_grant.
            foreach (var response in new[] { Token("apiuser", "Api-pass2"), Token("nobody", "Api-pass1") })
            {
                Assert.Equal(HttpStatusCode.BadRequest, response.StatusCode);
                Assert.Equal("invalid_grant", (string)JObject.Parse(response.Content.ReadAsStringAsync().Result)["error"]);
            }
        }

        [Fact]
        public void TheValuesWithoutATokenOrWithAForgedOneAreRefused()
        {
            Assert.Equal(HttpStatusCode.Unauthorized, Get("api/values", null).StatusCode);
            Assert.Equal(HttpStatusCode.Unauthorized, Get("api/values/5", "forged-token").StatusCode);
        }

        [Fact]
        public void HomeRedirectsToTheAppAndShowsAboutAndContact()
        {
            var home = Get("", null);
            Assert.Equal(HttpStatusCode.Redirect, home.StatusCode);
            // OriginalString compares the Location exactly as the server sent it, a relative path.
            Assert.Equal("/App", home.Headers.Location.OriginalString);
            Assert.Contains("Your application description page.", Get("Home/About", null).Content.ReadAsStringAsync().Result);
            Assert.Contains("Your contact page.", Get("Home/Contact", null).Content.ReadAsStringAsync().Result);
        }
    }
}
