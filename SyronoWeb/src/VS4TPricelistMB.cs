/*
 * Describes one line of a price list: a position code, a starting quantity with its unit, a unit
 * cost and up to ten prices, each paired with its own currency code and discount text.
 */
namespace Syrono.Web
{
    using System;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TPricelistMB
    {
        /// <summary>
        /// The owning list's number is held here as a string and the owner object as VS4TPricelist
        /// below; setting one does not set the other.
        /// </summary>
        public string TPPMTPPLNo { get; set; }
        /// <summary>
        /// Being a plain int, the line number reads 0 when never set, unlike the nullable fields
        /// that read null.
        /// </summary>
        public int TPPMLn { get; set; }
        public string TPPMTPOSCode { get; set; }
        public Nullable<double> TPPMFromQuantity { get; set; }
        public string TPPMTUntCode { get; set; }
        public string TPPMTARGCode { get; set; }
        public string TPPMTARNCode { get; set; }
        /// <summary>
        /// Money values use decimal, which stores base-10 amounts exactly, while quantities such as
        /// TPPMFromQuantity use double; a null price means no value, which is distinct from a price
        /// of 0.
        /// </summary>
        public Nullable<decimal> TPPMUnitCost { get; set; }
        /// <summary>
        /// Slot n is made of TPPMPricen, TPPMTCurCoden and TPPMDiscountTextn; the discount texts
        /// are declared after the status and flag fields, so each slot spans two places in the
        /// class.
        /// </summary>
        public Nullable<decimal> TPPMPrice1 { get; set; }
        public string TPPMTCurCode1 { get; set; }
        public Nullable<decimal> TPPMPrice2 { get; set; }
        public string TPPMTCurCode2 { get; set; }
        public Nullable<decimal> TPPMPrice3 { get; set; }
        public string TPPMTCurCode3 { get; set; }
        public Nullable<decimal> TPPMPrice4 { get; set; }
        public string TPPMTCurCode4 { get; set; }
        public Nullable<decimal> TPPMPrice5 { get; set; }
        public string TPPMTCurCode5 { get; set; }
        public Nullable<decimal> TPPMPrice6 { get; set; }
        public string TPPMTCurCode6 { get; set; }
        public Nullable<decimal> TPPMPrice7 { get; set; }
        public string TPPMTCurCode7 { get; set; }
        public Nullable<decimal> TPPMPrice8 { get; set; }
        public string TPPMTCurCode8 { get; set; }
        public Nullable<decimal> TPPMPrice9 { get; set; }
        public string TPPMTCurCode9 { get; set; }
        public Nullable<decimal> TPPMPrice10 { get; set; }
        public string TPPMTCurCode10 { get; set; }
        public Nullable<short> TPPMStatus { get; set; }
        public Nullable<short> TPPMFlag1 { get; set; }
        public Nullable<short> TPPMFlag2 { get; set; }
        public Nullable<System.DateTime> TPPMFlag3 { get; set; }
        public string TPPMDiscountText1 { get; set; }
        public string TPPMDiscountText2 { get; set; }
        public string TPPMDiscountText3 { get; set; }
        public string TPPMDiscountText4 { get; set; }
        public string TPPMDiscountText5 { get; set; }
        public string TPPMDiscountText6 { get; set; }
        public string TPPMDiscountText7 { get; set; }
        public string TPPMDiscountText8 { get; set; }
        public string TPPMDiscountText9 { get; set; }
        public string TPPMDiscountText10 { get; set; }
        public string TPPMTAPNCode { get; set; }
    
        public virtual VS4TPOS VS4TPOS { get; set; }
        public virtual VS4TPricelist VS4TPricelist { get; set; }
    }

}
