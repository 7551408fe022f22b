/*
 * Holds one VS4TARParent record: two strings, a nullable short TARPISMain and the flag trio.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARParent
    {
        public string TARPTARNCode { get; set; }
        public string TARPTARNCode2 { get; set; }
        public Nullable<short> TARPISMain { get; set; }
        public Nullable<short> TARPFlag1 { get; set; }
        public Nullable<short> TARPFlag2 { get; set; }
        public Nullable<System.DateTime> TARPFlag3 { get; set; }
    }
}
