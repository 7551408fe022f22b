/*
 * Holds a string, a non-nullable int that defaults to 0, and three flag fields that default to
 * null, with no logic.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDOBoxSetNo
    {
        public string TDSNTDBSNo { get; set; }
        public int TDSNLn { get; set; }
        public Nullable<short> TDSNFlag1 { get; set; }
        public Nullable<short> TDSNFlag2 { get; set; }
        public Nullable<System.DateTime> TDSNFlag3 { get; set; }
    }
}
