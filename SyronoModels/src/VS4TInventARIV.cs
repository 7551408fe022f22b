/*
 * Links a document line (TIRVTInMTInvNo, TIRVTInMLn) to another (TIRVTIoMTTvoNo, TIRVTIoMLn). The
 * int lines default to 0 when unset.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventARIV
    {
        public string TIRVTInMTInvNo { get; set; }
        public int TIRVTInMLn { get; set; }
        public string TIRVTIoMTTvoNo { get; set; }
        public int TIRVTIoMLn { get; set; }
        public Nullable<short> TIRVFlag1 { get; set; }
        public Nullable<short> TIRVFlag2 { get; set; }
        public Nullable<System.DateTime> TIRVFlag3 { get; set; }
    }
}
