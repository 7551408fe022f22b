/*
 * Holds one record keyed by a float TBATID, with two names and three flags as plain
 * auto-properties and no behavior.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TBankAccType
    {
        public float TBATID { get; set; }
        public string TBATName { get; set; }
        public string TBATName2 { get; set; }
        public Nullable<short> TBATFlag1 { get; set; }
        public Nullable<short> TBATFlag2 { get; set; }
        public Nullable<System.DateTime> TBATFlag3 { get; set; }
    }
}
