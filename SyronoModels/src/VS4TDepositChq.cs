/*
 * Holds one VS4TDepositChq row with a VS4TChequeRec reference; that reference and TCDCTCHRNo are
 * separate values, and nothing here keeps them matching.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDepositChq
    {
        public string TCDCTDPMTDPSNo { get; set; }
        public int TCDCTDPMLn { get; set; }
        public string TCDCTCHRNo { get; set; }
        public Nullable<int> TCDCFlag1 { get; set; }
        public Nullable<int> TCDCFlag2 { get; set; }
        public Nullable<System.DateTime> TCDCFlag3 { get; set; }
        public virtual VS4TChequeRec VS4TChequeRec { get; set; }
    }
}
