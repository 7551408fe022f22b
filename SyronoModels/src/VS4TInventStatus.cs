/*
 * Holds one status entry's code, two names, a document code, an account level and three flag
 * values as plain settable properties with no behavior; every property may be null.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventStatus
    {
        public string TIvSCode { get; set; }
        public string TIvSName { get; set; }
        public string TIvSName2 { get; set; }
        public string TIvSDocCode { get; set; }
        public Nullable<short> TIvSFlag1 { get; set; }
        public Nullable<short> TIvSFlag2 { get; set; }
        public Nullable<System.DateTime> TIvSFlag3 { get; set; }
        public Nullable<short> TIvSAccountLevel { get; set; }
    }
}
