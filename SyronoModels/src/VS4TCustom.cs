/*
 * Offers a generic record of ten text slots and ten nullable double slots alongside TCsmCode and
 * TCsmRefCode. The slots are separate properties, not an array, so a loop over them needs
 * reflection or a hand-written switch.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCustom
    {
        public string TCsmCode { get; set; }
        public string TCsmRefCode { get; set; }
        public string TCsmText1 { get; set; }
        public string TCsmText2 { get; set; }
        public string TCsmText3 { get; set; }
        public string TCsmText4 { get; set; }
        public string TCsmText5 { get; set; }
        public string TCsmText6 { get; set; }
        public string TCsmText7 { get; set; }
        public string TCsmText8 { get; set; }
        public string TCsmText9 { get; set; }
        public string TCsmText10 { get; set; }
        /// <summary>
        /// Each number slot is a nullable double, so an empty slot reads as null. Summing with
        /// lifted + gives null if any slot is null; for example, 2.0 + null is null.
        /// </summary>
        public Nullable<double> TCsmNumber1 { get; set; }
        public Nullable<double> TCsmNumber2 { get; set; }
        public Nullable<double> TCsmNumber3 { get; set; }
        public Nullable<double> TCsmNumber4 { get; set; }
        public Nullable<double> TCsmNumber5 { get; set; }
        public Nullable<double> TCsmNumber6 { get; set; }
        public Nullable<double> TCsmNumber7 { get; set; }
        public Nullable<double> TCsmNumber8 { get; set; }
        public Nullable<double> TCsmNumber9 { get; set; }
        public Nullable<double> TCsmNumber10 { get; set; }
        public Nullable<short> TCsmFlag1 { get; set; }
        public Nullable<short> TCsmFlag2 { get; set; }
        public Nullable<System.DateTime> TCsmFlag3 { get; set; }
    }
}
