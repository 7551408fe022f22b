/*
 * Plain data holder for a command entry with an int ID, alias, names, display switches and a sort
 * key. It also has a virtual reference to a VS4TCommandGroup and a collection of VS4TUserAlert
 * objects. The constructor fills that collection with an empty HashSet. The group reference and
 * the string TCmdTCmGAlias are set separately and are not kept in step here.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TCommand
    {
        public VS4TCommand()
        {
            this.VS4TUserAlert = new HashSet<VS4TUserAlert>();
        }

        public int TCmdID { get; set; }
        public string TCmdAlias { get; set; }
        public string TCmdName { get; set; }
        public string TCmdName2 { get; set; }
        public string TCmdReportNo { get; set; }
        public string TCmdTCmGAlias { get; set; }
        /// <summary>
        /// TCmdSort is Nullable&lt;float&gt;. A lifted &lt; or &gt; involving null yields false, so
        /// ordering by it needs an explicit rule for nulls. Fractional values such as 1.5 let an
        /// entry sit between 1 and 2.
        /// </summary>
        public Nullable<float> TCmdSort { get; set; }
        public Nullable<short> TCmdTopSeparate { get; set; }
        public Nullable<short> TCmdExitChevron { get; set; }
        public string TCmdType { get; set; }
        public Nullable<int> TCmdMode { get; set; }
        public Nullable<int> TCmdMaskKey { get; set; }
        public Nullable<int> TCmdShortKey { get; set; }
        public Nullable<short> TCmdActiveStatus { get; set; }
        public Nullable<int> TCmdShowMenu { get; set; }
        public Nullable<int> TCmdShowToolbar { get; set; }
        public Nullable<int> TCmdShowListbar { get; set; }
        public Nullable<int> TCmdShowPermission { get; set; }
        public Nullable<int> TCmdCanShare { get; set; }
        public Nullable<short> TCmdIsReProcess { get; set; }
        public string TCmdHelpURL { get; set; }
        public string TCmdIcon { get; set; }
        public string TCmdSmallIcon { get; set; }
        public string TCmdDescription { get; set; }
        public Nullable<short> TCmdFlag1 { get; set; }
        public Nullable<short> TCmdFlag2 { get; set; }
        public Nullable<System.DateTime> TCmdFlag3 { get; set; }
        public string TCmdTCmMAlias { get; set; }

        public virtual VS4TCommandGroup VS4TCommandGroup { get; set; }
        public virtual ICollection<VS4TUserAlert> VS4TUserAlert { get; set; }
    }
}
