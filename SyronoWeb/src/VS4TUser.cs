/*
 * Holds one VS4TUser record: an integer ID, login name and password strings, an employee code,
 * status and level flags, and the collection of VS4TUserEmployee links for this user.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
    public partial class VS4TUser
    {
        public VS4TUser()
        {
            // Starts empty so employee links can be added right after construction.
            this.VS4TUserEmployee = new HashSet<VS4TUserEmployee>();
        }
    
        public int TUsrID { get; set; }
        public string TUsrName { get; set; }
        public string TUsrPassword { get; set; }
        /// <summary>
        /// A single employee code held alongside the VS4TUserEmployee collection; this class does
        /// not keep the two consistent.
        /// </summary>
        public string TUsrTEmpCode { get; set; }
        public string TUsrFullName { get; set; }
        public string TUsrDescription { get; set; }
        /// <summary>
        /// A nullable short rather than a bool, so readers must handle null as well as each stored
        /// value.
        /// </summary>
        public Nullable<short> TUsrDisable { get; set; }
        public Nullable<short> TUsrSecurity { get; set; }
        public Nullable<short> TUsrLevel { get; set; }
        public string TUsrGroupware { get; set; }
        public Nullable<int> TUsrOwner { get; set; }
        public Nullable<short> TUsrFlag1 { get; set; }
        public Nullable<short> TUsrFlag2 { get; set; }
        public Nullable<System.DateTime> TUsrFlag3 { get; set; }
        public string TUsrMobile { get; set; }
        public Nullable<short> TUsrProjectLevel { get; set; }
    
        public virtual ICollection<VS4TUserEmployee> VS4TUserEmployee { get; set; }
    }
}
