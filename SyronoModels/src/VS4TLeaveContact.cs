/*
 * Plain holder for two strings and four nullable values. Unlike most classes here, its Flag1 and
 * Flag2 are int? rather than short?, so they accept values outside the short range.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TLeaveContact
    {
        public string TLCoOffense { get; set; }
        public string TLCoBreak { get; set; }
        public Nullable<int> TLCoNumber { get; set; }
        public Nullable<int> TLCoFlag1 { get; set; }
        public Nullable<int> TLCoFlag2 { get; set; }
        public Nullable<System.DateTime> TLCoFlag3 { get; set; }
    }
}
