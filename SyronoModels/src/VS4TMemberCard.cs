/*
 * Plain holder for a code, two names and flags, plus a VS4TARMemberCard collection. The
 * constructor creates that collection as an empty HashSet, so it is non-null on a new instance.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TMemberCard
    {
        public VS4TMemberCard()
        {
            this.VS4TARMemberCard = new HashSet<VS4TARMemberCard>();
        }
    
        public string TMCDCode { get; set; }
        public string TMCDName { get; set; }
        public string TMCDName2 { get; set; }
        public Nullable<short> TMCDFlag1 { get; set; }
        public Nullable<short> TMCDFlag2 { get; set; }
        public Nullable<System.DateTime> TMCDFlag3 { get; set; }
    
        public virtual ICollection<VS4TARMemberCard> VS4TARMemberCard { get; set; }
    }
}
