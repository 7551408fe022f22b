/*
 * Holds a flat record linking a code to a TPdtCode string, with a type, an optional active date
 * and a parameter list kept as one string.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInterCode
    {
        public string TItCCode { get; set; }
        public string TItCTPdtCode { get; set; }
        public Nullable<short> TItCFlag1 { get; set; }
        public Nullable<short> TItCFlag2 { get; set; }
        public Nullable<System.DateTime> TItCFlag3 { get; set; }
        public Nullable<short> TItCType { get; set; }
        public Nullable<System.DateTime> TItCActiveDate { get; set; }
        public string TItCParamList { get; set; }
    }
}
