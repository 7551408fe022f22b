/*
 * Holds one flat record of a code, a name and three flags, all of which read null until set.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TStandard
    {
        public string TStdCode { get; set; }
        public string TStdName { get; set; }
        public Nullable<short> TStdFlag1 { get; set; }
        public Nullable<short> TStdFlag2 { get; set; }
        public Nullable<System.DateTime> TStdFlag3 { get; set; }
    }
}
