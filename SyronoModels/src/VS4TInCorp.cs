/*
 * Holds a coded group with two names and a set of VS4TInCorpMB members, each of which also refers
 * to a VS4TCompany.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TInCorp
    {
        /// <summary>
        /// The member set is created empty here, so it is never null unless a caller assigns null.
        /// </summary>
        public VS4TInCorp()
        {
            this.VS4TInCorpMB = new HashSet<VS4TInCorpMB>();
        }
    
        public string TIncCode { get; set; }
        public string TIncName { get; set; }
        public string TIncName2 { get; set; }
        public Nullable<short> TIncFlag1 { get; set; }
        public Nullable<short> TIncFlag2 { get; set; }
        public Nullable<System.DateTime> TIncFlag3 { get; set; }
    
        public virtual ICollection<VS4TInCorpMB> VS4TInCorpMB { get; set; }
    }
}
