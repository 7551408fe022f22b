/*
 * Holds one rate-book entry as plain settable properties; TCRBRate is a nullable double, so an
 * unset rate (null) stays distinct from zero.
 */
using System;

namespace Syrono.Models
{
    public class VS4TComRateBook
    {
        public string TCRBCode { get; set; }
        public string TCRBName { get; set; }
        public string TCRBName2 { get; set; }
        public Nullable<double> TCRBRate { get; set; }
        public Nullable<short> TCRBFlag1 { get; set; }
        public Nullable<short> TCRBFlag2 { get; set; }
        public Nullable<System.DateTime> TCRBFlag3 { get; set; }
    }
}
