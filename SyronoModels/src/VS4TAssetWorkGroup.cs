/*
 * Holds one record of a code, two names, a double? named TAgtWatt and three flags as plain
 * auto-properties with no behavior.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetWorkGroup
    {
        public string TAgtCode { get; set; }
        public string TAgtName { get; set; }
        public string TAgtName2 { get; set; }
        public Nullable<double> TAgtWatt { get; set; }
        public Nullable<short> TAgtFlag1 { get; set; }
        public Nullable<short> TAgtFlag2 { get; set; }
        public Nullable<System.DateTime> TAgtFlag3 { get; set; }
    }
}
