/*
 * Holds one numbered period, TLPDID, with an optional start date, end date and flag slots; nothing
 * checks that TLPDStartDate precedes TLPDEndDate.
 */
using System;

namespace Syrono.Models
{
    public class VS4TEmpLeavePeriod
    {
        public int TLPDID { get; set; }
        public Nullable<System.DateTime> TLPDStartDate { get; set; }
        public Nullable<System.DateTime> TLPDEndDate { get; set; }
        public Nullable<short> TLPDFlag1 { get; set; }
        public Nullable<short> TLPDFlag2 { get; set; }
        public Nullable<System.DateTime> TLPDFlag3 { get; set; }
    }
}
