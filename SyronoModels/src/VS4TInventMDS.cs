/*
 * Joins a numbered document line (TIDSTInMTInvNo, TIDSTInMLn) to a target keyed by a string and
 * two int lines. Each int defaults to 0 when unset.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventMDS
    {
        public string TIDSTInMTInvNo { get; set; }
        public int TIDSTInMLn { get; set; }
        public string TIDSTMDSTSOBTSODNo { get; set; }
        public int TIDSTMDSTSOBLn { get; set; }
        public int TIDSTMDSLn { get; set; }
        public Nullable<short> TIDSFlag1 { get; set; }
        public Nullable<short> TIDSFlag2 { get; set; }
        public Nullable<System.DateTime> TIDSFlag3 { get; set; }
    }
}
