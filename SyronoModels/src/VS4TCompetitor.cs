/*
 * Holds one competitor record: names, contact details, business and country codes, and free-text
 * analysis fields. It has navigations to VS4TBusinessMajor, VS4TBusinessType and VS4TCountry. With
 * no constructor, those references start null, and they are not synchronized with TCptTBsMCode,
 * TCptTBsTCode or TCptTCouCode.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCompetitor
    {
        public string TCptCode { get; set; }
        public string TCptName { get; set; }
        public string TCptName2 { get; set; }
        public string TCptOwnerName { get; set; }
        public string TCptTBsTCode { get; set; }
        public string TCptTBsMCode { get; set; }
        public string TCptAddress { get; set; }
        public string TCptTCouCode { get; set; }
        public string TCptTel { get; set; }
        public string TCptFax { get; set; }
        public string TCptImage1 { get; set; }
        public string TCptWebsite { get; set; }
        public string TCptEmail { get; set; }
        public string TCptStrength { get; set; }
        public string TCptWeakness { get; set; }
        public string TCptStyle { get; set; }
        public string TCptNote { get; set; }
        /// <summary>
        /// TCptTextSort is a separate string from TCptName, so ordering by it follows whatever
        /// callers store there.
        /// </summary>
        public string TCptTextSort { get; set; }
        public Nullable<short> TCptFlag1 { get; set; }
        public Nullable<short> TCptFlag2 { get; set; }
        public Nullable<System.DateTime> TCptFlag3 { get; set; }
        public virtual VS4TBusinessMajor VS4TBusinessMajor { get; set; }
        public virtual VS4TBusinessType VS4TBusinessType { get; set; }
        public virtual VS4TCountry VS4TCountry { get; set; }
    }
}
