/*
 * Holds a coded item with two names and a type, and owns a set of VS4TARImportantDay rows.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TImportantDay
    {
        /// <summary>
        /// The set starts empty so Add works on a new instance, and reference equality decides
        /// which entries count as duplicates.
        /// </summary>
        public VS4TImportantDay()
        {
            this.VS4TARImportantDay = new HashSet<VS4TARImportantDay>();
        }
    
        public string TImDCode { get; set; }
        public string TImDName { get; set; }
        public string TImDName2 { get; set; }
        public Nullable<short> TImDType { get; set; }
        public Nullable<short> TImDFlag1 { get; set; }
        public Nullable<short> TImDFlag2 { get; set; }
        public Nullable<System.DateTime> TImDFlag3 { get; set; }
    
        public virtual ICollection<VS4TARImportantDay> VS4TARImportantDay { get; set; }
    }
}
