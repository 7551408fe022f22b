/*
 * Holds one flat record of get/set properties with no behaviour and no links: TER9TEmpCode and the
 * non-nullable TER9Year, then mostly decimal? amounts and short? counts or flags. No property is
 * computed from any other, so each one keeps whatever value was last assigned.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmpRevenue91
    {
        public string TER9TEmpCode { get; set; }
        /// <summary>
        /// TER9Year is a plain short, so a new instance reads 0 here until it is set, and its range
        /// is -32768 to 32767.
        /// </summary>
        public short TER9Year { get; set; }
        /// <summary>
        /// Amounts are decimal?, and lifted arithmetic passes null through. For example,
        /// TER9TotalIncome - TER9CutExpense with 50000 and null gives null, so use
        /// GetValueOrDefault() where a missing amount should count as 0.
        /// </summary>
        public Nullable<decimal> TER9TotalIncome { get; set; }
        public Nullable<decimal> TER9CutWaive { get; set; }
        public Nullable<decimal> TER9CutExpense { get; set; }
        public Nullable<decimal> TER9TotalReduce { get; set; }
        public Nullable<decimal> TER9CutStudySup { get; set; }
        public Nullable<decimal> TER9CutDonate { get; set; }
        public Nullable<decimal> TER9NetIncome { get; set; }
        public Nullable<decimal> TER9WTax { get; set; }
        public Nullable<short> TER9IsCutOver { get; set; }
        public Nullable<decimal> TER9PayMore { get; set; }
        public Nullable<decimal> TER9Fund { get; set; }
        public Nullable<decimal> TER9Fund2 { get; set; }
        public Nullable<decimal> TER9ABC { get; set; }
        public Nullable<decimal> TER9Teacher { get; set; }
        public Nullable<decimal> TER9PayBackRaw { get; set; }
        public Nullable<short> TER9CalcBuddy { get; set; }
        public Nullable<short> TER9BuddyCalcTAX { get; set; }
        public Nullable<decimal> TER9SelfExpense { get; set; }
        public Nullable<decimal> TER9CutBuddy { get; set; }
        public Nullable<short> TER9ChildNotStudy { get; set; }
        public Nullable<short> TER9ChildStudy { get; set; }
        public Nullable<decimal> TER9ChildNotStudyC { get; set; }
        public Nullable<decimal> TER9ChildStudyC { get; set; }
        public Nullable<short> TER9TakeCareM1 { get; set; }
        public Nullable<short> TER9TakeCareM1C { get; set; }
        public Nullable<short> TER9TakeCareF1 { get; set; }
        public Nullable<short> TER9TakeCareF1C { get; set; }
        public Nullable<short> TER9TakeCareM2 { get; set; }
        public Nullable<short> TER9TakeCareM2C { get; set; }
        public Nullable<short> TER9TakeCareF2 { get; set; }
        public Nullable<short> TER9TakeCareF2C { get; set; }
        public Nullable<decimal> TER9Insurance { get; set; }
        public Nullable<decimal> TER9Fund3 { get; set; }
        public Nullable<decimal> TER9FundInvest { get; set; }
        public Nullable<decimal> TER9LFundInvest { get; set; }
        public Nullable<decimal> TER9FundInterest { get; set; }
        public Nullable<decimal> TER9STAX { get; set; }
        public Nullable<short> TER9Flag1 { get; set; }
        public Nullable<short> TER9Flag2 { get; set; }
        public Nullable<System.DateTime> TER9Flag3 { get; set; }
    }
}
