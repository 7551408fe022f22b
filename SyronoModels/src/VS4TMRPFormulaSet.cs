/*
 * Holds one set record of string codes, two names and flags as plain auto-properties, with no
 * logic or navigation.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMRPFormulaSet
    {
        public string TMRSTMRGCode { get; set; }
        public string TMRSCode { get; set; }
        public string TMRSName { get; set; }
        public string TMRSName2 { get; set; }
        public Nullable<short> TMRSFlag1 { get; set; }
        public Nullable<short> TMRSFlag2 { get; set; }
        public Nullable<System.DateTime> TMRSFlag3 { get; set; }
    }
}
