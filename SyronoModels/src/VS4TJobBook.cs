/*
 * Holds a job book's code, names, document code and flags, plus the collection of VS4TJob objects
 * tied to it. The constructor starts that collection as an empty HashSet.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TJobBook
    {
        public VS4TJobBook()
        {
            this.VS4TJob = new HashSet<VS4TJob>();
        }

        public string TJBkCode { get; set; }
        public string TJBkName { get; set; }
        public string TJBkName2 { get; set; }
        public string TJBkDocCode { get; set; }
        public Nullable<short> TJBkFlag1 { get; set; }
        public Nullable<short> TJBkFlag2 { get; set; }
        public Nullable<System.DateTime> TJBkFlag3 { get; set; }

        public virtual ICollection<VS4TJob> VS4TJob { get; set; }
    }
}
