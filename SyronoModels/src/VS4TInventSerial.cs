/*
 * A row holds a product code, serial and lot numbers, in and out dates, links to reject, sale
 * invoice and sale return lines, quantities, cost fields and numbered custom text columns. Two
 * virtual navigation properties hold VS4TLocation and VS4TProduct objects beside their code
 * strings, and nothing in this class keeps an object and its code in step.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TInventSerial
    {
        /// <summary>
        /// This line field is a string, unlike the int line fields in the other models, so it
        /// compares as text: "10" orders before "9".
        /// </summary>
        public string TInRLn { get; set; }
        public string TInRTPdtCode { get; set; }
        public string TInRCustom1 { get; set; }
        public string TInRSerialNo { get; set; }
        public string TInRLotNo { get; set; }
        /// <summary>
        /// Not nullable: an instance built without setting it holds DateTime.MinValue, which reads
        /// as a real date and not a missing one.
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
        public Nullable<decimal> TInRAmount { get; set; }
        public string TInRCostCode { get; set; }
        /// <summary>
        /// A float while the quantities below are doubles; multiplying the two promotes the float
        /// to double, and a null on either side makes the product null.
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
        public Nullable<System.DateTime> TInRFlag3 { get; set; }
    
        /// <summary>
        /// No constructor sets either navigation property, so both start null; being virtual, they
        /// can be overridden by a derived class.
        /// </summary>
        public virtual VS4TLocation VS4TLocation { get; set; }
        public virtual VS4TProduct VS4TProduct { get; set; }
    }
}
