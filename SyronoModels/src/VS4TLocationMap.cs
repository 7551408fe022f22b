/*
 * Plain holder for one mapping row with names, day settings, a dimension string and a pallet
 * limit. It has no navigation references, so the TLcMTRomCode and TLcMTLctCode strings are not
 * tied to any object here.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TLocationMap
    {
        public string TLcMCode { get; set; }
        public string TLcMName { get; set; }
        public string TLcMName2 { get; set; }
        public string TLcMTRomCode { get; set; }
        public string TLcMTLctCode { get; set; }
        public Nullable<short> TLcMDayAlert { get; set; }
        public Nullable<short> TLcMDayMove { get; set; }
        public string TLcMDimension { get; set; }
        public Nullable<int> TLcMMaxPallet { get; set; }
        public Nullable<short> TLcMisLocation { get; set; }
        public Nullable<short> TLcMFlag1 { get; set; }
        public Nullable<short> TLcMFlag2 { get; set; }
        public Nullable<System.DateTime> TLcMFlag3 { get; set; }
    }
}
