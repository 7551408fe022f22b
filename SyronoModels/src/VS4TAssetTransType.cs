/*
 * Holds one record of an alias, a document code, two names, a short? count type and the usual
 * three flags as plain auto-properties with no behavior.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetTransType
    {
        public string TATTAlias { get; set; }
        public string TATTDocCode { get; set; }
        public string TATTName { get; set; }
        public string TATTName2 { get; set; }
        public Nullable<short> TATTCountType { get; set; }
        public Nullable<short> TATTFlag1 { get; set; }
        public Nullable<short> TATTFlag2 { get; set; }
        public Nullable<System.DateTime> TATTFlag3 { get; set; }
    }
}
