/*
 * Holds one flat record of a code, two names, a phone code and TStaTCouCode, plus three flags;
 * every member reads null until set.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TState
    {
        public string TStaCode { get; set; }
        public string TStaName { get; set; }
        public string TStaName2 { get; set; }
        public string TStaPhoneCode { get; set; }
        public string TStaTCouCode { get; set; }
        public Nullable<short> TStaFlag1 { get; set; }
        public Nullable<short> TStaFlag2 { get; set; }
        public Nullable<System.DateTime> TStaFlag3 { get; set; }
    }
}
