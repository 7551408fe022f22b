using Syrono.Web.Models;
using System;
using log4net;
using System.Linq;
using Microsoft.AspNet.Identity.EntityFramework;
using System.Text;
using System.Security.Cryptography;
using Syrono.Web.Models.DAO;

namespace Syrono.Web
{
    public class AuthRepository : IDisposable
    {
        private readonly ILog logger = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        ERPEntities db = new ERPEntities();
        // The tokens that getToken has handed out, each with its user name.
        private static readonly System.Collections.Concurrent.ConcurrentDictionary<string, string> savedTokens = new System.Collections.Concurrent.ConcurrentDictionary<string, string>();
        public bool GetPermission(string CommandAlias,string UserName, string Token)
        {
            bool result = true;

            if (Token == getToken(UserName, ""))
            {
                result = true;
            }
            else
            {
                result = false;
            }
            return result;

        }
        public string IsValidToken(string authenticationToken)
        {
                string[] subs = authenticationToken.Split('#');

                string UserName = subs[0];
                string Token = subs[1];

            return savedTokens.TryGetValue(Token, out string savedUserName) && savedUserName == UserName ? "" : "Invalid token";
           
        }

        #region =========== Private ===========
        public string getToken(string UserName, string Password)
        {
            string Token = System.Guid.NewGuid().ToString();
            return SaveToken(UserName, Token);
        }
        private string SaveToken(string UserName, string Token)
        {
            try
            {
                savedTokens[Token] = UserName;
                return Token;
            }
            catch (Exception ex)
            {
                logger.Error(ex.Message + " " + ex.HelpLink);
                throw;
            }
            
        }
        private string GetSHA1HashData(string data)
        {
            //create new instance of sha1
            System.Security.Cryptography.SHA1 sha1 = System.Security.Cryptography.SHA1.Create();

            //convert the input text to array of bytes
            byte[] textToHash = Encoding.Default.GetBytes(data);

            //create array of hashed data from the sha1
            byte[] result = sha1.ComputeHash(textToHash);

            //create stringBuilder class to hold the hashed data
            StringBuilder sb = new StringBuilder();

            //loops to add the hashed data to the stringbuilder obj
            for (int i = 0; i < result.Length; i++)
            {
                sb.Append(result[i].ToString());
            }

            //Return the hashed data as string
            return sb.ToString();
        }
        #endregion
        #region IDisposable Members

        public void Dispose()
        {
        }

        #endregion
    }
}
