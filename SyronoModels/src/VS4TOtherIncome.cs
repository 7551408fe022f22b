/*
 * Holds one record of a code, names, a string account code, flags and a decimal price as plain
 * auto-properties, with no navigation.
 */
using System;

namespace Syrono.Models
{
    public class VS4TOtherIncome
    {
        public string TOInCode { get; set; }
        public string TOInName { get; set; }
        public string TOInName2 { get; set; }
        public string TOInTACCCode { get; set; }
        public Nullable<short> TOInFlag1 { get; set; }
        public Nullable<short> TOInFlag2 { get; set; }
        public Nullable<System.DateTime> TOInFlag3 { get; set; }
        /// <summary>
        /// Spelled TOinPrice with a lowercase i, unlike the other TOIn properties, so code that
        /// looks it up by name must use this exact casing.
        /// </summary>
        public Nullable<decimal> TOinPrice { get; set; }
    }
}
