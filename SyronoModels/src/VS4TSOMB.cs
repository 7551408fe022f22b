/*
 * Holds one record as settable properties with no behaviour, and links it to a single VS4TSO
 * object through the property at the end of the class. Almost every value is nullable, so a new
 * instance reads null everywhere except the int TSOBLn, which starts at 0. Money-like figures are
 * split between decimal and double. Any calculation that mixes the two needs an explicit cast,
 * because C# has no implicit conversion between decimal and double.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSOMB
    {
        public string TSOBTSODNo { get; set; }
        /// <summary>
        /// TSOBLn is a plain int, so an unset value reads as 0 rather than null; a stored 0 and a
        /// never-set value cannot be told apart.
        /// </summary>
        public int TSOBLn { get; set; }
        public Nullable<short> TSOBType { get; set; }
        public string TSOBJobCode { get; set; }
        public string TSOBGroupName { get; set; }
        public string TSOBTOInCode { get; set; }
        public string TSOBTPOSCode { get; set; }
        public string TSOBCustom1 { get; set; }
        public string TSOBCustom2 { get; set; }
        public string TSOBCustom3 { get; set; }
        public string TSOBCustom4 { get; set; }
        public string TSOBCustom5 { get; set; }
        public string TSOBShippingMark { get; set; }
        public string TSOBPOSCode { get; set; }
        public string TSOBFactoryCode { get; set; }
        public string TSOBPOSName { get; set; }
        public string TSOBOLDPOSName { get; set; }
        /// <summary>
        /// TSOBCost and TSOBPrice are decimal while TSOBQuantity is double, so multiplying them
        /// needs a cast: TSOBPrice.Value * (decimal)TSOBQuantity.Value with 12.50m and 4.0 gives
        /// 50.00m.
        /// </summary>
        public Nullable<decimal> TSOBCost { get; set; }
        public Nullable<decimal> TSOBPrice { get; set; }
        /// <summary>
        /// Lifted arithmetic on these double? fields yields null when either operand is null:
        /// TSOBPerQuantity 2.5 times TSOBUnitFactor 4 gives 10, but with TSOBUnitFactor null the
        /// product is null rather than 0.
        /// </summary>
        public Nullable<double> TSOBPerQuantity { get; set; }
        public Nullable<double> TSOBUnitFactor { get; set; }
        public Nullable<double> TSOBQuantityCalc { get; set; }
        public Nullable<short> TSOBUnitCalc { get; set; }
        public string TSOBAcceptError { get; set; }
        public string TSOBQuantityText { get; set; }
        /// <summary>
        /// Each of the three quantities has its own unit code string (TSOBTUntCode, TSOBTUntCode2,
        /// TSOBTUntCode3), and nothing here checks that a quantity and its code are set together.
        /// </summary>
        public Nullable<double> TSOBQuantity { get; set; }
        public string TSOBTUntCode { get; set; }
        public Nullable<double> TSOBQuantity2 { get; set; }
        public string TSOBTUntCode2 { get; set; }
        public Nullable<double> TSOBQuantity3 { get; set; }
        public string TSOBTUntCode3 { get; set; }
        /// <summary>
        /// TSOBCostAmount and TSOBAmount are double while TSOBDiscountTotal and TSOBNetAmount are
        /// decimal. For example, (decimal)TSOBAmount.Value - TSOBDiscountTotal.Value with 100.0 and
        /// 5m gives 95m, and without the cast the expression does not compile.
        /// </summary>
        public Nullable<double> TSOBCostAmount { get; set; }
        public Nullable<double> TSOBAmount { get; set; }
        public string TSOBDiscountText { get; set; }
        public Nullable<decimal> TSOBDiscountTotal { get; set; }
        public Nullable<decimal> TSOBNetAmount { get; set; }
        public Nullable<short> TSOBTaxType { get; set; }
        public Nullable<decimal> TSOBTaxBase { get; set; }
        public Nullable<decimal> TSOBWTAXBase { get; set; }
        public Nullable<decimal> TSOBAmountVAT { get; set; }
        public Nullable<decimal> TSOBAmountWTAX { get; set; }
        public string TSOBPromotionType { get; set; }
        public string TSOBFreeCode { get; set; }
        /// <summary>
        /// TSOBIsPremium is a double?, not a bool?, so a check must compare it numerically; null, 0
        /// and any other number are all distinct stored states.
        /// </summary>
        public Nullable<double> TSOBIsPremium { get; set; }
        public string TSOBDescription { get; set; }
        public Nullable<System.DateTime> TSOBUseDate { get; set; }
        public string TSOBSourceNo { get; set; }
        public Nullable<int> TSOBSourceLn { get; set; }
        public string TSOBTIvoNo { get; set; }
        /// <summary>
        /// The Total fields come in three numbered variants like the quantities, and every one is
        /// set independently; nothing in this class keeps them consistent with each other or with
        /// the quantities.
        /// </summary>
        public Nullable<double> TSOBTotalDelivery { get; set; }
        public Nullable<double> TSOBTotalDelivery2 { get; set; }
        public Nullable<double> TSOBTotalDelivery3 { get; set; }
        public Nullable<double> TSOBTotalArrear { get; set; }
        public Nullable<double> TSOBTotalArrear2 { get; set; }
        public Nullable<double> TSOBTotalArrear3 { get; set; }
        public Nullable<double> TSOBTotalJob { get; set; }
        public Nullable<double> TSOBTotalJob2 { get; set; }
        public Nullable<double> TSOBTotalJob3 { get; set; }
        public Nullable<double> TSOBTotalJobArr { get; set; }
        public Nullable<double> TSOBTotalJobArr2 { get; set; }
        public Nullable<double> TSOBTotalJobArr3 { get; set; }
        public Nullable<short> TSOBDayProcess { get; set; }
        public string TSOBTLctCode { get; set; }
        public Nullable<double> TSOBFG { get; set; }
        public Nullable<double> TSOBJobRequest { get; set; }
        public Nullable<System.DateTime> TSOBRequestDate { get; set; }
        public Nullable<System.DateTime> TSOBReadyDate { get; set; }
        public Nullable<short> TSOBStatus { get; set; }
        public Nullable<short> TSOBManualClose { get; set; }
        public Nullable<short> TSOBFlag1 { get; set; }
        public Nullable<short> TSOBFlag2 { get; set; }
        /// <summary>
        /// TSOBFlag3 is a DateTime? even though TSOBFlag1 and TSOBFlag2 are short?.
        /// </summary>
        public Nullable<System.DateTime> TSOBFlag3 { get; set; }
        public Nullable<decimal> TSOBPremiumCost { get; set; }
        public Nullable<double> TSOBTotalInv2 { get; set; }
        public Nullable<double> TSOBTotalInv3 { get; set; }
        public Nullable<double> TSOBTotalInv { get; set; }
        public Nullable<double> TSOBTotalMDS { get; set; }
        public Nullable<double> TSOBTotalMDS2 { get; set; }
        public Nullable<double> TSOBTotalMDS3 { get; set; }
        public string TSOBTARWCode { get; set; }
        public string TSOBTRCACode { get; set; }
        public Nullable<short> TSOBStockFlag { get; set; }
        public Nullable<double> TSOBMinimumOrder { get; set; }
        public Nullable<double> TSOBTotalInvArr { get; set; }
        public Nullable<double> TSOBTotalInvArr2 { get; set; }
        public Nullable<double> TSOBTotalInvArr3 { get; set; }
        public Nullable<double> TSOBBaseArrears { get; set; }
        public Nullable<double> TSOBBaseInvArr { get; set; }
        public Nullable<double> TSOBBaseJobArr { get; set; }
        public Nullable<double> TSOBBaseMDSArr { get; set; }
        public string TSOBWelfareRate { get; set; }
        /// <summary>
        /// TSOBControlQty is decimal, unlike the other quantity-like fields, which are double.
        /// </summary>
        public Nullable<decimal> TSOBControlQty { get; set; }
        public string TSOBKindOfPack { get; set; }
        public Nullable<double> TSOBPcsPerCarton { get; set; }
        public Nullable<double> TSOBTotalCarton { get; set; }
        public string TSOBTLblCode { get; set; }
    
        /// <summary>
        /// Virtual, so a subclass can override it; the object it holds is separate from TSOBTSODNo,
        /// and setting one does not change the other.
        /// </summary>
        public virtual VS4TSO VS4TSO { get; set; }
    }
}
