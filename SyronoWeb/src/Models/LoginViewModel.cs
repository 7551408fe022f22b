/*
 * Carries the posted user name and password as plain strings.
 */
namespace Syrono.Web.Models
{
    /// <summary>The body of api/System/Login.</summary>
    public class LoginViewModel
    {
        public string UserName { get; set; }
        public string Password { get; set; }
    }
}
