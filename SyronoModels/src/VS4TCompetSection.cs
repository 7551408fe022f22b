/*
 * Holds one product-section entry with free-text strength, weakness and note fields. Its
 * navigation to VS4TProductSection is not kept in step with the TCPSTPSECode string.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCompetSection
    {
        public string TCPSTCPTCode { get; set; }
        public string TCPSCode { get; set; }
        public string TCPSProductName { get; set; }
        public string TCPSTPSECode { get; set; }
        public string TCPSStrength { get; set; }
        public string TCPSWeakness { get; set; }
        public string TCPSNote { get; set; }
        public Nullable<short> TCPSFlag1 { get; set; }
        public Nullable<short> TCPSFlag2 { get; set; }
        public Nullable<System.DateTime> TCPSFlag3 { get; set; }
        public virtual VS4TProductSection VS4TProductSection { get; set; }
    }
}
