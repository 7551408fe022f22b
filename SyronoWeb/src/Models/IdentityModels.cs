using Microsoft.AspNet.Identity.EntityFramework;

namespace Syrono.Web.Models
{
    /// <summary>A user of ASP.NET Identity (Startup.Auth, ApplicationUserManager).</summary>
    public class ApplicationUser : IdentityUser
    {
    }

    /// <summary>ASP.NET Identity's Entity Framework context, one per OWIN request (Startup.Auth).</summary>
    public class ApplicationDbContext : IdentityDbContext<ApplicationUser>
    {
        public ApplicationDbContext()
            : base("DefaultConnection", throwIfV1Schema: false)
        {
        }

        public static ApplicationDbContext Create()
        {
            return new ApplicationDbContext();
        }
    }
}
