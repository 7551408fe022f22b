/*
 * Joins one VS4TInCorp to one VS4TCompany through two string codes plus a reference to each side.
 * Nothing here keeps the references matched to the codes.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInCorpMB
    {
        public string TICMTIncCode { get; set; }
        public string TICMTCmpCode { get; set; }
        public Nullable<short> TICMFlag1 { get; set; }
        public Nullable<short> TICMFlag2 { get; set; }
        public Nullable<System.DateTime> TICMFlag3 { get; set; }
    
        public virtual VS4TCompany VS4TCompany { get; set; }
        public virtual VS4TInCorp VS4TInCorp { get; set; }
    }
}
