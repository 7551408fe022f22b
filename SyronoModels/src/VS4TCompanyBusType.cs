/*
 * Pairs a company code with a business type code and exposes both related objects as navigations,
 * which this class does not keep in step with those strings.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCompanyBusType
    {
        public string TCTYTCmpCode { get; set; }
        public string TCTYTBsTCode { get; set; }
        public Nullable<short> TCTYFlag1 { get; set; }
        public Nullable<short> TCTYFlag2 { get; set; }
        public Nullable<System.DateTime> TCTYFlag3 { get; set; }
        public virtual VS4TBusinessType VS4TBusinessType { get; set; }
        public virtual VS4TCompany VS4TCompany { get; set; }
    }
}
