/*
 * Checks the CRM point and customer endpoints against seeded data. The static constructor makes a
 * user, clears and re-inserts customer ARCRM with six point transactions (each a header row plus
 * one points line), and only then logs in. Each test posts through Post with that token and checks
 * totals worked out from those rows.
 */
using System;
using System.Linq;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Syrono.Tests
{
    /// <summary>
    /// CRM/CustomerController and CRM/PointController of the Web API that run-tests.sh starts, called
    /// as their client calls them: a POST of JSON with the header "token: UserName#Token" of
    /// api/System/Login. Customer ARCRM has point transactions of 14 to 16 February 2024.
    /// </summary>
    public class CrmApiTests
    {
        static readonly string Token;

        static CrmApiTests()
        {
            WebApi.MakeUser("webapicrm", "pw-webapicrm", "WACRM");
            // Lines go first, then headers, then the customer, so rows left by an earlier run are
            // removed before the inserts below add them again.
            WebApi.Execute("DELETE FROM VS4TPointTransMB WHERE TPTMTPTrNo LIKE 'CRMT%'");
            WebApi.Execute("DELETE FROM VS4TPointTrans WHERE TPTrNo LIKE 'CRMT%'");
            WebApi.Execute("DELETE FROM VS4TAR WHERE TARNCode = 'ARCRM'");
            WebApi.Execute("INSERT INTO VS4TAR (TARNCode, TARNName) VALUES ('ARCRM', 'Crm Customer')");
            // number, date, type, cancelled, points, expiry
            foreach (var t in new[] {
                new object[] { "CRMT1", new DateTime(2024, 2, 14), 1, 0, 1.0, DBNull.Value },
                new object[] { "CRMT2", new DateTime(2024, 2, 15, 9, 0, 0), 1, 0, 10.0, DBNull.Value },
                new object[] { "CRMT3", new DateTime(2024, 2, 15, 18, 30, 0), 1, 0, 20.0, new DateTime(2024, 2, 14) },
                new object[] { "CRMT4", new DateTime(2024, 2, 15, 12, 0, 0), 1, 1, 100.0, DBNull.Value },
                new object[] { "CRMT5", new DateTime(2024, 2, 16), 1, 0, 1000.0, DBNull.Value },
                new object[] { "CRMT6", new DateTime(2024, 3, 1), 2, 0, -4.0, DBNull.Value } })
            {
                WebApi.Execute("INSERT INTO VS4TPointTrans (TPTrNo, TPTrDate, TPTrType, TPTrTARNCode, TPTrCancelStatus) VALUES (@p0, @p1, @p2, 'ARCRM', @p3)", t[0], t[1], t[2], t[3]);
                // DBNull in the last field leaves TPTMExpireDate null, meaning the points never
                // expire.
                WebApi.Execute("INSERT INTO VS4TPointTransMB (TPTMTPTrNo, TPTMLn, TPTMPoint, TPTMExpireDate) VALUES (@p0, 1, @p1, @p2)", t[0], t[4], t[5]);
            }
            // Runs after the seeding, so every test's request sees the rows above.
            Token = WebApi.Token("webapicrm", "pw-webapicrm");
        }

        static JToken Post(string action, string json) { return WebApi.Answer("api/" + action, json, Token); }

        [Fact]
        public void PointsAtADateCountThatDaysTransactionsNotCancelled()
        {
            string json = "{\"programId\":\"CRM\",\"formData\":{\"customerId\":\"ARCRM\",\"atDate\":\"2024-02-15\"}}";
            // Of the 15 February transactions, CRMT2 (10) and CRMT3 (20) count. CRMT4 (100) is
            // cancelled, and CRMT1 and CRMT5 fall on other days.
            Assert.Equal(30.0, (double)Post("Point/GetPoint", json));
            // CRMT3 expired before the date
            Assert.Equal(10.0, (double)Post("Point/GetActivePoint", json));
        }

        [Fact]
        public void TheTransactionListHoldsTheRangesLinesInDateOrder()
        {
            var rows = (JArray)Post("Point/GetPointTransaction", "{\"programId\":\"CRM\",\"formData\":{\"customerId\":\"ARCRM\",\"fromDate\":\"2024-02-14\",\"toDate\":\"2024-02-15\"}}");
            // The order follows the time of day on the 15th: 9:00, 12:00, 18:30. Cancelled CRMT4
            // is still listed. CRMT5 (16th) and CRMT6 (March) lie outside the range.
            Assert.Equal("CRMT1:1 CRMT2:10 CRMT4:100 CRMT3:20", string.Join(" ", rows.Select(r => r["TPTrNo"] + ":" + (double)r["TPTMPoint"])));
            Assert.Equal("Crm Customer", (string)rows[0]["TARNName"]);
        }

        [Fact]
        public void TheCustomerLookupAnswersTheCustomersPointsOrNoneForAnUnknownCustomer()
        {
            // 1000 is CRMT5 alone, the only transaction dated the 16th.
            Assert.Equal(1000.0, (double)Post("Customer/GetCustomer", "{\"programId\":\"CRM\",\"customerID\":\"ARCRM\",\"formData\":{\"atDate\":\"2024-02-16\"}}"));
            // This action takes atDate at the top level rather than inside formData. The 1 is
            // CRMT1.
            Assert.Equal(1.0, (double)Post("Customer/GetCustomerChangeList", "{\"programId\":\"CRM\",\"customerID\":\"ARCRM\",\"atDate\":\"2024-02-14\"}"));
            Assert.Equal(0.0, (double)Post("Customer/GetCustomer", "{\"programId\":\"CRM\",\"customerID\":\"NOBODY\",\"formData\":{\"atDate\":\"2024-02-16\"}}"));
        }
    }
}
