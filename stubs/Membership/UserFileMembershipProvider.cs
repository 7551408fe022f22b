// Stand-in for an ASP.NET membership store (SqlMembershipProvider and its database), a sign-in
// service that can't be had here: a membership provider for the sales site's Login,
// CreateUserWizard and ChangePassword controls. It keeps the users in a text file of the running
// site (setting usersFile, e.g. ~/App_Data/Users.txt): a line a user of name, e-mail, creation
// time, salt and salted SHA-256 password hash, each escaped, tab-separated. Only the members those
// controls call work; the others throw NotSupportedException.
using System;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Web.Hosting;
using System.Web.Security;

namespace MembershipStandIn
{
    /// <summary>
    /// CreateUser and ChangePassword hold one lock shared by all instances while they check and
    /// write the file, and each lookup re-reads the whole file and matches names without regard to
    /// case. ValidateUser hashes the given password with that line's own salt and compares. Unlike
    /// SqlMembershipProvider, CreateUser ignores the question, answer, isApproved and provider key,
    /// every user reads as approved and never locked out, and failed sign-ins are not counted.
    /// GetUser ignores userIsOnline, uses the name as provider key and reports the creation time as
    /// last login, activity and password change.
    /// </summary>
    public class UserFileMembershipProvider : MembershipProvider
    {
        private static readonly object FileLock = new object();
        private string usersFile;
        private int minLength, minNonAlphanumeric;

        public override void Initialize(string name, NameValueCollection config)
        {
            usersFile = HostingEnvironment.MapPath(config["usersFile"]);
            minLength = int.Parse(config["minRequiredPasswordLength"] ?? "1");
            minNonAlphanumeric = int.Parse(config["minRequiredNonalphanumericCharacters"] ?? "0");
            base.Initialize(name, config);
        }

        public override int MinRequiredPasswordLength => minLength;
        public override int MinRequiredNonAlphanumericCharacters => minNonAlphanumeric;
        public override bool RequiresQuestionAndAnswer => false;

        public override MembershipUser CreateUser(string username, string password, string email, string passwordQuestion,
            string passwordAnswer, bool isApproved, object providerUserKey, out MembershipCreateStatus status)
        {
            lock (FileLock)
            {
                if (!PasswordFits(password))
                    status = MembershipCreateStatus.InvalidPassword;
                else if (Find(username) != null)
                    status = MembershipCreateStatus.DuplicateUserName;
                else
                {
                    Directory.CreateDirectory(Path.GetDirectoryName(usersFile));
                    File.AppendAllLines(usersFile, new[] { Line(username, email, DateTime.Now.ToString("o"), password) });
                    status = MembershipCreateStatus.Success;
                }
                return status == MembershipCreateStatus.Success ? GetUser(username, false) : null;
            }
        }

        public override bool ValidateUser(string username, string password)
        {
            var user = Find(username);
            return user != null && Hash(user[3], password) == user[4];
        }

        public override bool ChangePassword(string username, string oldPassword, string newPassword)
        {
            lock (FileLock)
            {
                if (!ValidateUser(username, oldPassword) || !PasswordFits(newPassword))
                    return false;
                File.WriteAllLines(usersFile, Users().Select(u => Same(u[0], username) ? Line(u[0], u[1], u[2], newPassword) : Line(u)));
                return true;
            }
        }

        public override MembershipUser GetUser(string username, bool userIsOnline)
        {
            var user = Find(username);
            if (user == null)
                return null;
            var created = DateTime.Parse(user[2], null, System.Globalization.DateTimeStyles.RoundtripKind);
            return new MembershipUser(Name, user[0], user[0], user[1], "", "", true, false, created,
                created, created, created, DateTime.MinValue);
        }

        private bool PasswordFits(string password) =>
            password.Length >= minLength && password.Count(c => !char.IsLetterOrDigit(c)) >= minNonAlphanumeric;

        private static bool Same(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);

        private string[] Find(string username) => Users().FirstOrDefault(u => Same(u[0], username));

        private string[][] Users() => !File.Exists(usersFile) ? new string[0][]
            : File.ReadAllLines(usersFile).Select(l => l.Split('\t').Select(Uri.UnescapeDataString).ToArray()).ToArray();

        private static string Line(string username, string email, string created, string password)
        {
            var salt = new byte[16];
            using (var random = RandomNumberGenerator.Create())
                random.GetBytes(salt);
            var saltText = Convert.ToBase64String(salt);
            return Line(new[] { username, email ?? "", created, saltText, Hash(saltText, password) });
        }

        private static string Line(string[] fields) => string.Join("\t", fields.Select(Uri.EscapeDataString));

        private static string Hash(string salt, string password)
        {
            using (var sha = SHA256.Create())
                return Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes(salt + password)));
        }

        private static NotSupportedException NotHere() => new NotSupportedException("not used by the sales site");

        public override string ApplicationName { get => throw NotHere(); set => throw NotHere(); }
        public override bool EnablePasswordReset => throw NotHere();
        public override bool EnablePasswordRetrieval => throw NotHere();
        public override int MaxInvalidPasswordAttempts => throw NotHere();
        public override int PasswordAttemptWindow => throw NotHere();
        public override MembershipPasswordFormat PasswordFormat => throw NotHere();
        public override string PasswordStrengthRegularExpression => throw NotHere();
        public override bool RequiresUniqueEmail => throw NotHere();
        public override bool ChangePasswordQuestionAndAnswer(string username, string password, string newQuestion, string newAnswer) => throw NotHere();
        public override bool DeleteUser(string username, bool deleteAllRelatedData) => throw NotHere();
        public override MembershipUserCollection FindUsersByEmail(string emailToMatch, int pageIndex, int pageSize, out int totalRecords) => throw NotHere();
        public override MembershipUserCollection FindUsersByName(string usernameToMatch, int pageIndex, int pageSize, out int totalRecords) => throw NotHere();
        public override MembershipUserCollection GetAllUsers(int pageIndex, int pageSize, out int totalRecords) => throw NotHere();
        public override int GetNumberOfUsersOnline() => throw NotHere();
        public override string GetPassword(string username, string answer) => throw NotHere();
        public override MembershipUser GetUser(object providerUserKey, bool userIsOnline) => throw NotHere();
        public override string GetUserNameByEmail(string email) => throw NotHere();
        public override string ResetPassword(string username, string answer) => throw NotHere();
        public override bool UnlockUser(string userName) => throw NotHere();
        public override void UpdateUser(MembershipUser user) => throw NotHere();
    }
}
