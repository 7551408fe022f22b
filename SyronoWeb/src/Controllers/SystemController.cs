/*
 * Authenticates a Web API caller: Login finds the user name in VS4TUser, compares the stored
 * TUsrPassword with a value derived from the submitted password, then follows the employee link
 * and branch to fill a LoginResponseData. Only a full match sets UserID and a token from
 * AuthRepository. Every other outcome returns the object with just UserName set. The ERPEntities
 * context lives per controller instance and is released in Dispose.
 */
using System;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Security.Claims;
using System.Security.Principal;
using System.Web.Http;
using log4net;
using Syrono.Library;
using Syrono.Web.Models;
using System.Web.Security;
using Syrono.VS4Database;
using Syrono.DraneNix;

namespace Syrono.Web.Controllers
{
    public class SystemController : ApiController
    {
        StandardObject vs4std = new StandardObject();
        DatabaseObject vs4dbl = new DatabaseObject();

        /// <summary>
        /// Passed to EncryptBS when deriving the comparison value, so stored TUsrPassword values
        /// match only if they were computed with this same value.
        /// </summary>
        string SystemPassword = "<system-password>";

        private readonly ILog logger = LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);

        // ใช้เชื่อมต่อกับdatabase
        private ERPEntities db = new ERPEntities();

        public LoginResponseData Login(LoginViewModel data)
        {
            bool flaglog = false;

            logger.Info($"Login with UserName:{data.UserName}");

            LoginResponseData result = new LoginResponseData();
            AuthRepository _repo = new AuthRepository();

            result.UserName = data.UserName;

            // Matches TUsrName exactly; if several rows share the name, FirstOrDefault takes
            // whichever the database returns first.
            var userQuery = from d in db.VS4TUser
                        where d.TUsrName == data.UserName
                        select d;

            VS4TUser user = userQuery.FirstOrDefault();
            if (user != null)
            {
                string strPass;

                // The submitted password goes through EncryptBS and then CalculateMD5, and the
                // result is compared as a plain string with the stored column, so case and format
                // must match exactly.
                strPass = vs4std.CalculateMD5(vs4std.EncryptBS(data.Password, SystemPassword));
                if (user.TUsrPassword == strPass)
                {
                    // The inner join on TUsETUsrID yields no row for a user without a
                    // VS4TUserEmployee entry, even after the password matched.
                    var userEmployeeQuery = from d in db.VS4TUser
                                where d.TUsrName.Equals(data.UserName)
                                join ue in db.VS4TUserEmployee on d.TUsrID equals ue.TUsETUsrID
                                select new
                                {
                                    d.TUsrID,
                                    d.TUsrName,
                                    ue.TUsETEmpCode,
                                    d.TUsrDisable,
                                    d.TUsrLevel,
                                    d.TUsrSecurity,
                                    d.TUsrProjectLevel
                                };


                    var userEmployee = userEmployeeQuery.FirstOrDefault();
                    // A user without an employee link, or one that is disabled, gets the empty result.
                    if (userEmployee == null || userEmployee.TUsrDisable == 1) return result;

                    // The branch is an inner join, so an employee whose TEmpTBraCode has no
                    // VS4TBranch row is handled like a missing employee, with empty name and
                    // branch.
                    var employeeQuery = from d in db.VS4TEmployee
                                where d.TEmpCode.Equals(userEmployee.TUsETEmpCode)
                                join b in db.VS4TBranch on d.TEmpTBraCode equals b.TBraCode 
                                select new
                                {
                                    d.TEmpCode,
                                    d.TEmpFullName,
                                    d.TEmpFullName2,
                                    d.TEmpTDivCode,
                                    d.TEmpTBraCode,
                                    b.TBraName,
                                    b.TBraName2
                                };
                    var employee = employeeQuery.FirstOrDefault();

                    result.UserID = userEmployee.TUsrID;
                    // Every successful login gets Type 9 and empty DivCode and DivName.
                    result.Type = 9;
                    result.EmpCode = userEmployee.TUsETEmpCode;
                    result.DivCode = "";
                    result.DivName = "";
                    if (employee != null)
                    {
                        result.EmpName = employee.TEmpFullName;
                        result.BranchCode = employee.TEmpTBraCode;
                        result.BranchName = employee.TBraName;
                    }
                    else
                    {
                        result.EmpName = "";
                        result.BranchCode = "";
                        result.BranchName = "";
                    }
                    // Set only after every check passes; it alone decides below whether a token is
                    // issued.
                    flaglog = true;
                }
            }

            if (flaglog == true)
            {

                // The token is requested with the submitted password as typed, not the derived
                // value.
                string strToken = _repo.getToken(data.UserName, data.Password);

                var message = new HttpResponseMessage(HttpStatusCode.OK);
                message.Headers.Add("token", strToken);

                // Callers can tell success by a non-empty Token or a UserID other than -9.
                result.Token = strToken;
                return result;
            }
            else
            {
                return result;
            }
        }


        /// <summary>
        /// Releases the ERPEntities context only when disposing is true, not on finalization.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                db.Dispose();
            }
            // method Dispose เรียกใช้ base Class ของ class Dispose
            base.Dispose(disposing);
        }


        /// <summary>
        /// Defaults describe a failed login: UserID -9, Type 0 and empty strings.
        /// </summary>
        public class LoginResponseData
        {
            public int Type { get; set; }
            public string Token { get; set; } = "";
            public int UserID { get; set; } = -9;
            public string UserName { get; set; } = "";
            public string EmpCode { get; set; } = "";
            public string EmpName { get; set; } = "";
            public string DivCode { get; set; } = "";
            public string DivName { get; set; } = "";
            public string BranchCode { get; set; } = "";
            public string BranchName { get; set; } = "";
        }

    }
}
