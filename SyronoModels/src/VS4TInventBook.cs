/*
 * Holds a coded book with two names and a document code, and owns two sets: VS4TInventory records
 * and VS4TTR records.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TInventBook
    {
        /// <summary>
        /// Both sets are created empty here, so code can add to either straight away. Adding a
        /// VS4TInventory to this set does not set that record's VS4TInventBook property.
        /// </summary>
        public VS4TInventBook()
        {
            this.VS4TInventory = new HashSet<VS4TInventory>();
            this.VS4TTR = new HashSet<VS4TTR>();
        }
    
        public string TIBkCode { get; set; }
        public string TIBkName { get; set; }
        public string TIBkName2 { get; set; }
        public string TIBkDocCode { get; set; }
        public Nullable<short> TIBkFlag1 { get; set; }
        public Nullable<short> TIBkFlag2 { get; set; }
        public Nullable<System.DateTime> TIBkFlag3 { get; set; }
    
        public virtual ICollection<VS4TInventory> VS4TInventory { get; set; }
        public virtual ICollection<VS4TTR> VS4TTR { get; set; }
    }
}
