/*
 * Holds the values of one serial-tracked item as plain settable properties, with no behavior and
 * no references to other objects. Quantities are doubles, the amount is a decimal and the ratio is
 * a float, so arithmetic across them needs explicit conversions. For example, a decimal and a
 * double cannot be added without casting one of them.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventSerialP
    {
        public string TInRLn { get; set; }
        public string TInRTPdtCode { get; set; }
        public string TInRCustom1 { get; set; }
        public string TInRSerialNo { get; set; }
        public string TInRLotNo { get; set; }
        /// <summary>
        /// Unlike the other dates here, this one is not nullable, so an unset object carries
        /// DateTime.MinValue rather than null. Code that tests for "no date" must compare against
        /// that value.
        /// </summary>
        public System.DateTime TInRLotDate { get; set; }
        public string TInRJobCode { get; set; }
        public Nullable<short> TInRValidStatus { get; set; }
        public Nullable<System.DateTime> TInRInDate { get; set; }
        public Nullable<System.DateTime> TInROutDate { get; set; }
        public string TInRRejectNo { get; set; }
        public Nullable<int> TInRRejectLn { get; set; }
        public string TInRSaleInvoiceNo { get; set; }
        public Nullable<int> TInRSaleInvoiceLn { get; set; }
        public string TInRSaleReturnNo { get; set; }
        public Nullable<int> TInRSaleReturnLn { get; set; }
        public string TInRTARNCode { get; set; }
        /// <summary>
        /// Decimal keeps base-ten fractions exact: 0.1m + 0.2m is exactly 0.3m, while the same sum
        /// in double comes out as 0.30000000000000004.
        /// </summary>
        public Nullable<decimal> TInRAmount { get; set; }
        public string TInRCostCode { get; set; }
        /// <summary>
        /// A float keeps about seven significant digits, so a ratio such as 1.23456789 is stored as
        /// roughly 1.2345679.
        /// </summary>
        public Nullable<float> TInRUnitRatio { get; set; }
        public Nullable<double> TInRQuantityBase { get; set; }
        public Nullable<double> TInRAmouQuantity { get; set; }
        public Nullable<double> TInRAmouQuantity2 { get; set; }
        public Nullable<double> TInRAmouQuantity3 { get; set; }
        public Nullable<short> TInRStatus { get; set; }
        public string TInRTLctCode { get; set; }
        public string TInRDescription { get; set; }
        public string TInRCustom6 { get; set; }
        public string TInRCustom7 { get; set; }
        public string TInRCustom8 { get; set; }
        public string TInRCustom9 { get; set; }
        public string TInRCustom10 { get; set; }
        public string TInRCustom11 { get; set; }
        public string TInRCustom12 { get; set; }
        public string TInRCustom13 { get; set; }
        public string TInRCustom14 { get; set; }
        public string TInRCustom15 { get; set; }
        public string TInRCustom16 { get; set; }
        public string TInRCustom17 { get; set; }
        public string TInRCustom18 { get; set; }
        public string TInRCustom19 { get; set; }
        public string TInRCustom20 { get; set; }
        public string TInRCustom21 { get; set; }
        public string TInRCustom22 { get; set; }
        public string TInRCustom23 { get; set; }
        public string TInRCustom24 { get; set; }
        public string TInRCustom25 { get; set; }
        public string TInRCustom26 { get; set; }
        public string TInRCustom27 { get; set; }
        public string TInRCustom28 { get; set; }
        public string TInRCustom29 { get; set; }
        public string TInRCustom30 { get; set; }
        public Nullable<short> TInRFlag1 { get; set; }
        public Nullable<short> TInRFlag2 { get; set; }
        /// <summary>
        /// TInRFlag3 holds a nullable DateTime, while TInRFlag1 and TInRFlag2 hold shorts.
        /// </summary>
        public Nullable<System.DateTime> TInRFlag3 { get; set; }
    }
}
