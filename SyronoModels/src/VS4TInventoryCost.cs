/*
 * Holds one row of cost data as plain auto-properties, with no logic or validation. It has an int
 * line number, text codes, a lot date, and a long run of nullable numbers and dates. Nothing is
 * computed here. Callers work out any totals from the fee, duty, VAT and amount fields, and they
 * must handle null values and the split between decimal and double.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventoryCost
    {
        public int TIM2Ln { get; set; }
        public string TIM2TPdtCode { get; set; }
        public string TIM2Custom1 { get; set; }
        public string TIM2SerialNo { get; set; }
        public string TIM2LotNo { get; set; }
        /// <summary>
        /// Not nullable, so an object built without setting it carries DateTime.MinValue.
        /// </summary>
        public DateTime TIM2LotDate { get; set; }
        public string TIM2CostNote { get; set; }
        public Nullable<short> TIM2Flag1 { get; set; }
        public Nullable<short> TIM2Flag2 { get; set; }
        public Nullable<System.DateTime> TIM2Flag3 { get; set; }
        public string TIM2CostDocNo { get; set; }
        /// <summary>
        /// Amounts use decimal while rates and quantities use double. C# has no implicit conversion
        /// between the two, so multiplying TIM2UnitCost by TIM2QuantityCost needs an explicit cast.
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
        /// <summary>
        /// Nullable arithmetic is lifted, so TIM2OtherFee + TIM2TransportFee gives null if either
        /// one is null. For example, 5m + null is null, not 5.
        /// </summary>
        public Nullable<decimal> TIM2OtherFee { get; set; }
        public Nullable<decimal> TIM2TransportFee { get; set; }
        public Nullable<decimal> TIM2HandlingFee { get; set; }
        public Nullable<decimal> TIM2FreightFee { get; set; }
        public Nullable<decimal> TIM2Insurance { get; set; }
        /// <summary>
        /// Typed decimal?, so it holds a number, not text.
        /// </summary>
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
