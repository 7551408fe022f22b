/*
 * A period row carries two integer ids and a branch-style string code, start and end dates,
 * decimal balances under several headings and one short status per heading. Every member except
 * the two leading ints and the two strings is nullable, so an amount that is not set stays null
 * rather than 0.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TInventPeriod
    {
        /// <summary>
        /// Non-nullable, so a new instance reads 0 here and in TIvPTACPID until set.
        /// VS4TInventoryMBP holds int? members of the same shape, and an equality test against them
        /// is false when that side is null.
        /// </summary>
        public int TIvPTACPTACYID { get; set; }
        public int TIvPTACPID { get; set; }
        public string TIvPTBraCode { get; set; }
        public Nullable<System.DateTime> TIvPStartDate { get; set; }
        public Nullable<System.DateTime> TIvPEndDate { get; set; }
        public Nullable<decimal> TIvPFinishGoods { get; set; }
        public Nullable<decimal> TIvPWorkInProcess { get; set; }
        public Nullable<decimal> TIvPStationery { get; set; }
        public Nullable<decimal> TIvPFactorySupply { get; set; }
        public Nullable<short> TIvPStockType { get; set; }
        public Nullable<short> TIvPStatus { get; set; }
        public string TIvPTGLTNo { get; set; }
        public Nullable<short> TIvPAccountStatus { get; set; }
        public Nullable<short> TIvPFlag1 { get; set; }
        public Nullable<short> TIvPFlag2 { get; set; }
        public Nullable<System.DateTime> TIvPFlag3 { get; set; }
        public Nullable<decimal> TIvPRawMaterials { get; set; }
        public Nullable<decimal> TIvPPromotion { get; set; }
        public Nullable<decimal> TIvPSemiGoods { get; set; }
        public Nullable<decimal> TIvPScrap { get; set; }
        public Nullable<short> TIvPFGStatus { get; set; }
        public Nullable<short> TIvPWIPStatus { get; set; }
        public Nullable<short> TIvPRMStatus { get; set; }
        public Nullable<short> TIvPOSupplyStatus { get; set; }
        public Nullable<short> TIvPSupplyStatus { get; set; }
        public Nullable<short> TIvPPromoteStatus { get; set; }
        public Nullable<short> TIvPSemiGoodStatus { get; set; }
        public Nullable<short> TIvPScrapStatus { get; set; }
    }
}
