/*
 * Holds TBBrCode, TBBrName, TBBrLocation and three flags as plain auto-properties. TBBrTBnkCode is
 * a plain string with no VS4TBank navigation reference.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TBankBranch
    {
        public string TBBrCode { get; set; }
        public string TBBrName { get; set; }
        public string TBBrTBnkCode { get; set; }
        public string TBBrLocation { get; set; }
        public Nullable<short> TBBrFlag1 { get; set; }
        public Nullable<short> TBBrFlag2 { get; set; }
        public Nullable<System.DateTime> TBBrFlag3 { get; set; }
    }
}
