/*
 * Holds a VS4TSOBook record as settable properties: string codes and names, nullable flags, and
 * the collection of VS4TSO records tied to it.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
    public partial class VS4TSOBook
    {
        public VS4TSOBook()
        {
            // Starts the collection empty rather than null, so records can be added right after
            // construction.
            this.VS4TSO = new HashSet<VS4TSO>();
        }
    
        public string TSBKCode { get; set; }
        public string TSBKName { get; set; }
        public string TSBKName2 { get; set; }
        public string TSBKDocCode { get; set; }
        public Nullable<short> TSBKFlag1 { get; set; }
        public Nullable<short> TSBKFlag2 { get; set; }
        public Nullable<System.DateTime> TSBKFlag3 { get; set; }
    
        public virtual ICollection<VS4TSO> VS4TSO { get; set; }
    }
}
