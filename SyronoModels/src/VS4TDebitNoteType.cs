/*
 * Stores one debit note type as a code, two names and flags, matching VS4TCreditNoteType field for
 * field.
 */
using System;

namespace Syrono.Models
{
    public class VS4TDebitNoteType
    {
        public string TDBTCode { get; set; }
        public string TDBTName { get; set; }
        public string TDBTName2 { get; set; }
        public Nullable<short> TDBTFlag1 { get; set; }
        public Nullable<short> TDBTFlag2 { get; set; }
        public Nullable<System.DateTime> TDBTFlag3 { get; set; }
    }
}
