/*
 * Mirrors VS4TInventoryCost property for property, with the same names, types and order, and with
 * no logic or navigation property. Because every type matches, a row can be copied from one class
 * to the other by plain assignment, member by member, with no conversion. A property added to one
 * class and not the other breaks that match.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventoryCostP
    {
        public int TIM2Ln { get; set; }
        public string TIM2TPdtCode { get; set; }
        public string TIM2Custom1 { get; set; }
        public string TIM2SerialNo { get; set; }
        public string TIM2LotNo { get; set; }
        /// <summary>
        /// Written as System.DateTime, which is the same type as DateTime in the other class. When
        /// unset it is DateTime.MinValue.
        /// </summary>
        public System.DateTime TIM2LotDate { get; set; }
        public string TIM2CostNote { get; set; }
        public Nullable<short> TIM2Flag1 { get; set; }
        public Nullable<short> TIM2Flag2 { get; set; }
        public Nullable<System.DateTime> TIM2Flag3 { get; set; }
        public string TIM2CostDocNo { get; set; }
        /// <summary>
        /// Costs and amounts are decimal?, while rates, ratios and quantities are double?. A double
        /// such as 0.1 is not exact in binary, so results that mix the two after a cast can differ
        /// from pure decimal arithmetic in the last digits.
        /// </summary>
        public Nullable<decimal> TIM2InputCost { get; set; }
        public string TIM2InputTCurCode { get; set; }
        public Nullable<double> TIM2InputCostRate { get; set; }
        public Nullable<double> TIM2PerQuantity { get; set; }
        public Nullable<double> TIM2UnitCalc { get; set; }
        public Nullable<decimal> TIM2UnitCost { get; set; }
        public Nullable<double> TIM2QuantityCost { get; set; }
        public string TIM2TUntCode { get; set; }
        public Nullable<short> TIM2Type { get; set; }
        public Nullable<decimal> TIM2CostAmount { get; set; }
        public Nullable<System.DateTime> TIM2CostDate { get; set; }
        public Nullable<double> TIM2UnitRatio { get; set; }
        public string TIM2DiscountText { get; set; }
        public string TIM2DiscountText2 { get; set; }
        public Nullable<decimal> TIM2DiscountTotal { get; set; }
        public Nullable<decimal> TIM2DutyAmount { get; set; }
        public Nullable<double> TIM2DutyRate { get; set; }
        public Nullable<double> TIM2Unit2Ratio { get; set; }
        public Nullable<double> TIM2Unit3Ratio { get; set; }
        public Nullable<double> TIM2UnitRatioC { get; set; }
        public Nullable<short> TIM2VATType { get; set; }
        public Nullable<double> TIM2Price { get; set; }
        public Nullable<double> TIM2VATRate { get; set; }
        public Nullable<decimal> TIM2VATAmount { get; set; }
        public Nullable<double> TIM2InputCostRateC { get; set; }
        public Nullable<decimal> TIM2OtherFee { get; set; }
        public Nullable<decimal> TIM2TransportFee { get; set; }
        /// <summary>
        /// Summing the fee fields with + returns null as soon as any one of them is null. Calling
        /// GetValueOrDefault() on each field counts an absent fee as 0 instead.
        /// </summary>
        public Nullable<decimal> TIM2HandlingFee { get; set; }
        public Nullable<decimal> TIM2FreightFee { get; set; }
        public Nullable<decimal> TIM2Insurance { get; set; }
        public Nullable<decimal> TIM2TransportDesc { get; set; }
        public Nullable<decimal> TIM2DM { get; set; }
        public Nullable<decimal> TIM2DL { get; set; }
        public Nullable<decimal> TIM2OS { get; set; }
        public Nullable<decimal> TIM2MOH { get; set; }
        public Nullable<decimal> TIM2BahtBank { get; set; }
        public Nullable<decimal> TIM2BahtCustom { get; set; }
        public Nullable<decimal> TIM2BahtDif { get; set; }
    }
}
