/*
 * Links one VS4TUser, by integer ID, to one VS4TEmployee, by string code, with flags and
 * references to both related objects.
 */
namespace Syrono.Web
{
    using System;
    
    public partial class VS4TUserEmployee
    {
        public int TUsETUsrID { get; set; }
        public string TUsETEmpCode { get; set; }
        public Nullable<short> TUsEFlag1 { get; set; }
        public Nullable<short> TUsEFlag2 { get; set; }
        public Nullable<System.DateTime> TUsEFlag3 { get; set; }
    
        /// <summary>
        /// Set separately from the key fields above.
        /// </summary>
        public virtual VS4TUser VS4TUser { get; set; }
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
