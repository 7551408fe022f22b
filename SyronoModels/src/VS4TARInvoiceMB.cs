/*
 * Holds one VS4TARInvoiceMB record, the element type of VS4TARInvoice's VS4TARInvoiceMB
 * collection, with a back reference to that parent at the end. Every value is nullable except the
 * int TIoMLn, and the fields mix decimal, double and string. Quantities come as three pairs of a
 * value and a TUntCode string. Each amount, tax and commission field is stored as it is set, not
 * computed from the others.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARInvoiceMB
    {
        public string TIoMTIvoNo { get; set; }
        /// <summary>
        /// TIoMLn is a non-nullable int, so an unset value reads as 0.
        /// </summary>
        public int TIoMLn { get; set; }
        public Nullable<short> TIoMType { get; set; }
        public string TIoMGroupName { get; set; }
        public string TIoMJobCode { get; set; }
        public string TIoMTOInCode { get; set; }
        public string TIoMTPOSCode { get; set; }
        public string TIoMSerialNo { get; set; }
        public string TIoMCustom1 { get; set; }
        public string TIoMCustom2 { get; set; }
        public string TIoMCustom3 { get; set; }
        public string TIoMCustom4 { get; set; }
        public string TIoMCustom5 { get; set; }
        public string TIoMShippingMark { get; set; }
        public string TIoMPOSCode { get; set; }
        public string TIoMFactoryCode { get; set; }
        public string TIoMPOSName { get; set; }
        /// <summary>
        /// Cost and price are decimal while the quantities are double, so quantity times price
        /// needs a cast. For example, (decimal)2.5 * 40.00m gives 100.000m.
        /// </summary>
        public Nullable<decimal> TIoMCost { get; set; }
        public Nullable<decimal> TIoMPrice { get; set; }
        public Nullable<double> TIoMPerQuantity { get; set; }
        public Nullable<double> TIoMUnitFactor { get; set; }
        public string TIoMAcceptError { get; set; }
        public Nullable<short> TIoMUnitCalc { get; set; }
        public Nullable<double> TIoMQuantityCalc { get; set; }
        public string TIoMQuantityText { get; set; }
        public Nullable<double> TIoMQuantity { get; set; }
        public string TIoMTUntCode { get; set; }
        public Nullable<double> TIoMQuantity2 { get; set; }
        public string TIoMTUntCode2 { get; set; }
        public Nullable<double> TIoMQuantity3 { get; set; }
        public string TIoMTUntCode3 { get; set; }
        /// <summary>
        /// TIoMCostAmount and TIoMAmount are double, unlike the decimal TIoMDiscountTotal and
        /// TIoMNetAmount. Values moving between them go through a cast and may carry binary
        /// rounding: 0.1 + 0.2 as doubles is 0.30000000000000004, but as decimals it is exactly
        /// 0.3.
        /// </summary>
        public Nullable<double> TIoMCostAmount { get; set; }
        public Nullable<double> TIoMAmount { get; set; }
        public string TIoMDiscountText { get; set; }
        public Nullable<decimal> TIoMDiscountTotal { get; set; }
        public Nullable<decimal> TIoMNetAmount { get; set; }
        public Nullable<short> TIoMTaxType { get; set; }
        public Nullable<decimal> TIoMTaxBase { get; set; }
        public Nullable<decimal> TIoMWTAXBase { get; set; }
        public Nullable<decimal> TIoMAmountVAT { get; set; }
        public Nullable<decimal> TIoMAmountWTAX { get; set; }
        public string TIoMPromotionType { get; set; }
        public string TIoMFreeCode { get; set; }
        public Nullable<short> TIoMIsPremium { get; set; }
        public string TIoMDescription { get; set; }
        public string TIoMSourceNo { get; set; }
        public Nullable<int> TIoMSourceLn { get; set; }
        public Nullable<System.DateTime> TIoMSourceDate { get; set; }
        public string TIoMTWahCode { get; set; }
        public string TIoMTLctCode { get; set; }
        public Nullable<decimal> TIoMCommissionBase { get; set; }
        /// <summary>
        /// The rate is stored as a string next to the decimal TIoMCommissionBase and
        /// TIoMCommission, so it has to be parsed before use.
        /// </summary>
        public string TIoMCommissionRate { get; set; }
        public Nullable<decimal> TIoMCommission { get; set; }
        public Nullable<short> TIoMFlag1 { get; set; }
        public Nullable<short> TIoMFlag2 { get; set; }
        public Nullable<System.DateTime> TIoMFlag3 { get; set; }
        public Nullable<decimal> TIoMPremiumCost { get; set; }
        public Nullable<double> TIoMQuantityStock { get; set; }
        public Nullable<double> TIoMAVGWeighting { get; set; }
        public Nullable<decimal> TIoMDiscountBill { get; set; }
        public Nullable<decimal> TIoMDeposit { get; set; }
        public string TIoMTARWCode { get; set; }
        public string TIoMTRCACode { get; set; }
        public Nullable<short> TIoMStockFlag { get; set; }
        public Nullable<double> TIoMMinimumOrder { get; set; }
        public string TIoMWelfareRate { get; set; }
        public Nullable<decimal> TIoMControlQty { get; set; }
        public Nullable<decimal> TIoMWelfareAmount { get; set; }
        public string TIoMTPltCode { get; set; }
        public Nullable<double> TIoMTotalCN { get; set; }
        public Nullable<double> TIoMTotalCNArr { get; set; }
        public Nullable<decimal> TIoMQuantityPallet { get; set; }
        public string TIoMPOSName2 { get; set; }
        public Nullable<decimal> TIoMQuantityBase { get; set; }
    
        /// <summary>
        /// This back reference is virtual and stays null until assigned, so code that reads parent
        /// values through it must check for null first.
        /// </summary>
        public virtual VS4TARInvoice VS4TARInvoice { get; set; }
    }
}
