/*
 * Stores one continent code with two names and flags; VS4TCountry refers to it only through the
 * TCouTCTNCode string.
 */
using System;

namespace Syrono.Models
{
    public class VS4TContinent
    {
        public string TCTNCode { get; set; }
        public string TCTNName { get; set; }
        public string TCTNName2 { get; set; }
        public Nullable<short> TCTNFlag1 { get; set; }
        public Nullable<short> TCTNFlag2 { get; set; }
        public Nullable<System.DateTime> TCTNFlag3 { get; set; }
    }
}
