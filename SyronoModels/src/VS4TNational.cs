/*
 * Holds one record of a code, two names, a language string and flags as plain auto-properties,
 * with no logic or navigation.
 */
using System;

namespace Syrono.Models
{
    public class VS4TNational
    {
        public string TNalCode { get; set; }
        public string TNalName { get; set; }
        public string TNalName2 { get; set; }
        public string TNalLanguage { get; set; }
        public Nullable<short> TNalFlag1 { get; set; }
        public Nullable<short> TNalFlag2 { get; set; }
        public Nullable<System.DateTime> TNalFlag3 { get; set; }
    }
}
