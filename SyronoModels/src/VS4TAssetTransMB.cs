/*
 * Holds one line as plain auto-properties with a virtual VS4TAssetTrans reference. Location fields
 * come in Old/New pairs of code and name for Bra, Div, Dep and Sec, plus a location string, so a
 * line records both sides together. Quantities come as three int? and unit-code pairs, followed by
 * period amounts, a rate and a fee.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetTransMB
    {
        public string TATMTATfNo { get; set; }
        /// <summary>
        /// TATMLn is a non-nullable int that defaults to 0, so lines created without setting it all
        /// carry the same number.
        /// </summary>
        public int TATMLn { get; set; }
        public string TATMTAssCode { get; set; }
        public string TATMCode { get; set; }
        public string TATMName { get; set; }
        /// <summary>
        /// Each name is stored next to its code and nothing here derives one from the other, so
        /// editing TATMOldBraCode leaves TATMOldBraName as it was.
        /// </summary>
        public string TATMOldBraCode { get; set; }
        public string TATMOldBraName { get; set; }
        public string TATMOldDivCode { get; set; }
        public string TATMOldDivName { get; set; }
        public string TATMOldDepCode { get; set; }
        public string TATMOldDepName { get; set; }
        public string TATMOldSecCode { get; set; }
        public string TATMOldSecName { get; set; }
        public string TATMOldLocation { get; set; }
        public string TATMTPrjCode { get; set; }
        public string TATMNewBraCode { get; set; }
        public string TATMNewBraName { get; set; }
        public string TATMNewDivCode { get; set; }
        public string TATMNewDivName { get; set; }
        public string TATMNewDepCode { get; set; }
        public string TATMNewDepName { get; set; }
        public string TATMNewSecCode { get; set; }
        public string TATMNewSecName { get; set; }
        public string TATMNewLocation { get; set; }
        public string TATMOwnerCode { get; set; }
        public string TATMOwnerName { get; set; }
        public string TATMEmpOldCode { get; set; }
        public string TATMEmpOldName { get; set; }
        public Nullable<int> TATMQuantity { get; set; }
        public string TATMTUntCode { get; set; }
        public Nullable<int> TATMQuantity2 { get; set; }
        public string TATMTUntCode2 { get; set; }
        public Nullable<int> TATMQuantity3 { get; set; }
        public string TATMTUntCode3 { get; set; }
        public string TATMPeriod { get; set; }
        /// <summary>
        /// TATMPeriodAmount, TATMPeriodArrear and TATMPeriodNet are double?. Lifted arithmetic
        /// returns null if any operand is null, so 100.0 - null gives null rather than 100.0. No
        /// code here keeps Net equal to any combination of the other two.
        /// </summary>
        public Nullable<double> TATMPeriodAmount { get; set; }
        public Nullable<double> TATMPeriodArrear { get; set; }
        public Nullable<double> TATMPeriodNet { get; set; }
        public Nullable<int> TATMPeriodLn { get; set; }
        public Nullable<short> TATMPeriodMonth { get; set; }
        /// <summary>
        /// TATMPeriodYear is a string while TATMPeriodMonth is short?, so building a date from them
        /// needs int.Parse or TryParse on the year first.
        /// </summary>
        public string TATMPeriodYear { get; set; }
        public Nullable<int> TATMPeriodNo { get; set; }
        public Nullable<System.DateTime> TATMPTransferDate { get; set; }
        public Nullable<System.DateTime> TATMPDate { get; set; }
        public Nullable<short> TATMDayQty { get; set; }
        public Nullable<short> TATMDayAmount { get; set; }
        public Nullable<double> TATMRate { get; set; }
        /// <summary>
        /// TATMFee is decimal? while TATMRate is double?. C# has no implicit conversion between
        /// decimal and double, so TATMRate * TATMFee does not compile without a cast.
        /// </summary>
        public Nullable<decimal> TATMFee { get; set; }
        public string TATMDescription { get; set; }
        public Nullable<short> TATMFlag1 { get; set; }
        public Nullable<short> TATMFlag2 { get; set; }
        public Nullable<System.DateTime> TATMFlag3 { get; set; }
    
        public virtual VS4TAssetTrans VS4TAssetTrans { get; set; }
    }
}
