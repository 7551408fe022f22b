/*
 * Holds one line record keyed by a set code and an int line number, which defaults to 0, with a
 * mold code and a note, and no navigation.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMoldSetMB
    {
        public string TMSMTMoSCode { get; set; }
        public int TMSMLn { get; set; }
        public string TMSMNote { get; set; }
        public string TMSMTMolCode { get; set; }
        public Nullable<short> TMSMFlag1 { get; set; }
        public Nullable<short> TMSMFlag2 { get; set; }
        public Nullable<System.DateTime> TMSMFlag3 { get; set; }
    }
}
