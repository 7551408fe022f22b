/*
 * Stores one contact type as a code, two names and flags, with no links to other records and no
 * validation.
 */
using System;

namespace Syrono.Models
{
    public class VS4TContactType
    {
        public string TCcTCode { get; set; }
        public string TCcTName { get; set; }
        public string TCcTName2 { get; set; }
        public Nullable<short> TCcTFlag1 { get; set; }
        public Nullable<short> TCcTFlag2 { get; set; }
        public Nullable<System.DateTime> TCcTFlag3 { get; set; }
    }
}
