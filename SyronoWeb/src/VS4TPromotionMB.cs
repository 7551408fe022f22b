/*
 * Describes one promotion line: what it matches on (position code, quantity and unit, type, and
 * several group codes), up to ten priced slots and up to ten free-goods slots. Each priced slot n
 * combines TPMMPricen, TPMMTCurCoden, TPMMTaxTypen and TPMMDiscountTextn; each free slot n
 * combines TPMMFreeTPOSCoden, TPMMFreeQuantityn and TPMMFreeTUntCoden. The line knows its
 * promotion both as the TPMMTProNo string and as the VS4TPromotion object, and nothing here keeps
 * the two equal.
 */
namespace Syrono.Web
{
    using System;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TPromotionMB
    {
        public string TPMMTProNo { get; set; }
        /// <summary>
        /// A plain int line number, so it reads 0 until set.
        /// </summary>
        public int TPMMLn { get; set; }
        public string TPMMTPOSCode { get; set; }
        /// <summary>
        /// The starting quantity is a double and null when unset, which is distinct from a
        /// threshold of 0.
        /// </summary>
        public Nullable<double> TPMMFromQuantity { get; set; }
        public string TPMMTUntCode { get; set; }
        public Nullable<short> TPMMType { get; set; }
        public string TPMMTPSECode { get; set; }
        public string TPMMTPG1Code { get; set; }
        public string TPMMTARGCode { get; set; }
        public string TPMMTARNCode { get; set; }
        /// <summary>
        /// Prices are decimal for exact money values; a null price leaves that slot empty while its
        /// currency, tax type and discount text can still hold values, since nothing here ties the
        /// four together.
        /// </summary>
        public Nullable<decimal> TPMMPrice1 { get; set; }
        public string TPMMTCurCode1 { get; set; }
        public Nullable<short> TPMMTaxType1 { get; set; }
        public string TPMMDiscountText1 { get; set; }
        public Nullable<decimal> TPMMPrice2 { get; set; }
        public string TPMMTCurCode2 { get; set; }
        public Nullable<short> TPMMTaxType2 { get; set; }
        public string TPMMDiscountText2 { get; set; }
        public Nullable<decimal> TPMMPrice3 { get; set; }
        public string TPMMTCurCode3 { get; set; }
        public Nullable<short> TPMMTaxType3 { get; set; }
        public string TPMMDiscountText3 { get; set; }
        public Nullable<decimal> TPMMPrice4 { get; set; }
        public string TPMMTCurCode4 { get; set; }
        public Nullable<short> TPMMTaxType4 { get; set; }
        public string TPMMDiscountText4 { get; set; }
        public Nullable<decimal> TPMMPrice5 { get; set; }
        public string TPMMTCurCode5 { get; set; }
        public Nullable<short> TPMMTaxType5 { get; set; }
        public string TPMMDiscountText5 { get; set; }
        public Nullable<decimal> TPMMPrice6 { get; set; }
        public string TPMMTCurCode6 { get; set; }
        public Nullable<short> TPMMTaxType6 { get; set; }
        public string TPMMDiscountText6 { get; set; }
        public Nullable<decimal> TPMMPrice7 { get; set; }
        public string TPMMTCurCode7 { get; set; }
        public Nullable<short> TPMMTaxType7 { get; set; }
        public string TPMMDiscountText7 { get; set; }
        public Nullable<decimal> TPMMPrice8 { get; set; }
        public string TPMMTCurCode8 { get; set; }
        public Nullable<short> TPMMTaxType8 { get; set; }
        public string TPMMDiscountText8 { get; set; }
        public Nullable<decimal> TPMMPrice9 { get; set; }
        public string TPMMTCurCode9 { get; set; }
        public Nullable<short> TPMMTaxType9 { get; set; }
        public string TPMMDiscountText9 { get; set; }
        public Nullable<decimal> TPMMPrice10 { get; set; }
        public string TPMMTCurCode10 { get; set; }
        public Nullable<short> TPMMTaxType10 { get; set; }
        public string TPMMDiscountText10 { get; set; }
        public Nullable<short> TPMMStatus { get; set; }
        /// <summary>
        /// Free-goods slots 1 to 3 are declared here, slots 4 to 10 come after the flag and code
        /// fields, and all ten unit codes come after that, so adding or renaming a slot means
        /// touching three separate spots.
        /// </summary>
        public string TPMMFreeTPOSCode1 { get; set; }
        public Nullable<double> TPMMFreeQuantity1 { get; set; }
        public string TPMMFreeTPOSCode2 { get; set; }
        public Nullable<double> TPMMFreeQuantity2 { get; set; }
        public string TPMMFreeTPOSCode3 { get; set; }
        public Nullable<double> TPMMFreeQuantity3 { get; set; }
        public Nullable<short> TPMMFlag1 { get; set; }
        public Nullable<short> TPMMFlag2 { get; set; }
        public Nullable<System.DateTime> TPMMFlag3 { get; set; }
        public string TPMMTPDLCode { get; set; }
        /// <summary>
        /// This code has no matching navigation property in this class, unlike the promotion
        /// number, so only the string is carried.
        /// </summary>
        public string TPMMTPrSCode { get; set; }
        public string TPMMFreeTPOSCode4 { get; set; }
        public Nullable<double> TPMMFreeQuantity4 { get; set; }
        public string TPMMFreeTPOSCode5 { get; set; }
        public Nullable<double> TPMMFreeQuantity5 { get; set; }
        public string TPMMFreeTPOSCode6 { get; set; }
        public Nullable<double> TPMMFreeQuantity6 { get; set; }
        public string TPMMFreeTPOSCode7 { get; set; }
        public Nullable<double> TPMMFreeQuantity7 { get; set; }
        public string TPMMFreeTPOSCode8 { get; set; }
        public Nullable<double> TPMMFreeQuantity8 { get; set; }
        public string TPMMFreeTPOSCode9 { get; set; }
        public Nullable<double> TPMMFreeQuantity9 { get; set; }
        public string TPMMFreeTPOSCode10 { get; set; }
        public Nullable<double> TPMMFreeQuantity10 { get; set; }
        /// <summary>
        /// The free unit codes line up with the free slots by their number suffix, not by their
        /// position in the class.
        /// </summary>
        public string TPMMFreeTUntCode1 { get; set; }
        public string TPMMFreeTUntCode2 { get; set; }
        public string TPMMFreeTUntCode3 { get; set; }
        public string TPMMFreeTUntCode4 { get; set; }
        public string TPMMFreeTUntCode5 { get; set; }
        public string TPMMFreeTUntCode6 { get; set; }
        public string TPMMFreeTUntCode7 { get; set; }
        public string TPMMFreeTUntCode8 { get; set; }
        public string TPMMFreeTUntCode9 { get; set; }
        public string TPMMFreeTUntCode10 { get; set; }
        /// <summary>
        /// TPMMFullMerge and TPMMQuantityType are short codes whose values are not interpreted by
        /// this class.
        /// </summary>
        public Nullable<short> TPMMFullMerge { get; set; }
        public Nullable<short> TPMMQuantityType { get; set; }
        public string TPMMTAPNCode { get; set; }
    
        public virtual VS4TPromotion VS4TPromotion { get; set; }
    }
}
