/*
 * Holds one VS4TDepositChqSub row with a VS4TChequeSub reference; that reference and TCDQTCHSNo
 * are separate values, and nothing here keeps them matching.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDepositChqSub
    {
        public string TCDQTDPMTDPSNo { get; set; }
        public int TCDQTDPMLn { get; set; }
        public string TCDQTCHSNo { get; set; }
        public Nullable<int> TCDQFlag1 { get; set; }
        public Nullable<int> TCDQFlag2 { get; set; }
        public Nullable<System.DateTime> TCDQFlag3 { get; set; }
        public virtual VS4TChequeSub VS4TChequeSub { get; set; }
    }
}
