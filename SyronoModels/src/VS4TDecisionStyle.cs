/*
 * Stores one decision style code with two names and a nullable short TDecEffect, whose null and
 * zero values stay distinct.
 */
using System;

namespace Syrono.Models
{
    public class VS4TDecisionStyle
    {
        public string TDecCode { get; set; }
        public string TDecName { get; set; }
        public string TDecName2 { get; set; }
        public Nullable<short> TDecEffect { get; set; }
        public Nullable<short> TDecFlag1 { get; set; }
        public Nullable<short> TDecFlag2 { get; set; }
        public Nullable<System.DateTime> TDecFlag3 { get; set; }
    }
}
