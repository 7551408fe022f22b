/*
 * Stores one credit note type as a code, two names and flags, with no links and no checks on any
 * value.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCreditNoteType
    {
        public string TCRTCode { get; set; }
        public string TCRTName { get; set; }
        public string TCRTName2 { get; set; }
        public Nullable<short> TCRTFlag1 { get; set; }
        public Nullable<short> TCRTFlag2 { get; set; }
        public Nullable<System.DateTime> TCRTFlag3 { get; set; }
    }
}
