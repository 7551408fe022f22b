/*
 * Holds one product record as a plain data object: codes, names and labels, unit setup, stock
 * planning figures, several cost fields, audit stamps and flags. It owns two collections,
 * VS4TPOSMB and VS4TProduct2, and VS4TProduct2 points back through its own VS4TProduct property.
 * The class has no behaviour beyond its constructor, so every rule about which fields must agree
 * is left to the code that fills it.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TProduct
    {
        /// <summary>
        /// Both collections start as empty HashSets so a new product can take related rows without
        /// a null check; the setters stay public, so a caller can still replace either set,
        /// including with null.
        /// </summary>
        public VS4TProduct()
        {
            this.VS4TPOSMB = new HashSet<VS4TPOSMB>();
            this.VS4TProduct2 = new HashSet<VS4TProduct2>();
        }
    
        /// <summary>
        /// The product code is a plain string; VS4TProduct2 carries its own TPd2TPdtCode string
        /// next to its VS4TProduct reference, and nothing in this class makes the two equal.
        /// </summary>
        public string TPdtCode { get; set; }
        public string TPdtBarcode { get; set; }
        public string TPdtName { get; set; }
        public string TPdtName2 { get; set; }
        public string TPdtAliasSlip { get; set; }
        public string TPdtAliasName { get; set; }
        public string TPdtTDwgCode { get; set; }
        public string TPdtTPrjCode { get; set; }
        public string TPdtDescription { get; set; }
        /// <summary>
        /// Up to three units are held: the base unit code and two more, each extra one with a ratio
        /// of type double; a null ratio means no ratio was set, not a ratio of 0 or 1.
        /// </summary>
        public Nullable<short> TPdtUnitType { get; set; }
        public string TPdtTUntCode { get; set; }
        public string TPdtTUntCode2 { get; set; }
        public string TPdtTUntCode3 { get; set; }
        public Nullable<double> TPdtUnit2Ratio { get; set; }
        public Nullable<double> TPdtUnit3Ratio { get; set; }
        public Nullable<short> TPdtUsage { get; set; }
        public Nullable<short> TPdtUseBOM { get; set; }
        public string TPdtOldCode { get; set; }
        public string TPdtFactoryCode { get; set; }
        public string TPdtFactoryOldCode { get; set; }
        public string TPdtFactoryName { get; set; }
        public string TPdtTransferCode { get; set; }
        public string TPdtTransferName { get; set; }
        public string TPdtTransferName2 { get; set; }
        public string TPdtTAPNCode { get; set; }
        public string TPdtTPTTCode { get; set; }
        public string TPdtTPDLCode { get; set; }
        public string TPdtTPSECode { get; set; }
        public string TPdtTPS2Code { get; set; }
        public string TPdtTPS3Code { get; set; }
        public string TPdtTPS4Code { get; set; }
        public string TPdtTPG1Code { get; set; }
        public string TPdtTPG2Code { get; set; }
        public string TPdtTPG3Code { get; set; }
        public string TPdtTPG4Code { get; set; }
        public string TPdtTBndCode { get; set; }
        public string TPdtSceinceName { get; set; }
        public string TPdtRegisterNo { get; set; }
        public string TPdtUseMethod { get; set; }
        public string TPdtWarning { get; set; }
        public string TPdtGoodsDateLabel { get; set; }
        public string TPdtExpDateLabel { get; set; }
        public string TPdtQuantityText { get; set; }
        public string TPdtIcon1 { get; set; }
        public string TPdtImage1 { get; set; }
        public string TPdtSpec1 { get; set; }
        public string TPdtTPCTAlias { get; set; }
        /// <summary>
        /// Ten free-text slots, TPdtCustom1 through TPdtCustom10, with no type or meaning given by
        /// this class.
        /// </summary>
        public string TPdtCustom1 { get; set; }
        public string TPdtCustom2 { get; set; }
        public string TPdtCustom3 { get; set; }
        public string TPdtCustom4 { get; set; }
        public string TPdtCustom5 { get; set; }
        public string TPdtCustom6 { get; set; }
        public string TPdtCustom7 { get; set; }
        public string TPdtCustom8 { get; set; }
        public string TPdtCustom9 { get; set; }
        public string TPdtCustom10 { get; set; }
        /// <summary>
        /// Day counts are stored as short, which holds values from -32768 to 32767, while usage
        /// rates and quantities are double.
        /// </summary>
        public Nullable<short> TPdtSafeDayCalc { get; set; }
        public Nullable<short> TPdtBackDayCalc { get; set; }
        public Nullable<double> TPdtEOQ { get; set; }
        public Nullable<double> TPdtOrderPoint { get; set; }
        public Nullable<double> TPdtMaxUsePerDay { get; set; }
        public Nullable<double> TPdtAvgUsePerDay { get; set; }
        public Nullable<double> TPdtStockType { get; set; }
        public Nullable<double> TPdtStockQuantity { get; set; }
        public Nullable<System.DateTime> TPdtFirstDate { get; set; }
        public Nullable<System.DateTime> TPdtLastMoveDate { get; set; }
        /// <summary>
        /// Cost and amount fields use decimal so money keeps exact base-10 values; each is
        /// nullable, so an unset cost reads as null rather than 0.
        /// </summary>
        public Nullable<decimal> TPdtFirstCostInStk { get; set; }
        public Nullable<decimal> TPdtLastCost { get; set; }
        public Nullable<decimal> TPdtStandardCost { get; set; }
        public string TPdtStdCostCode { get; set; }
        public Nullable<short> TPdtAutoCostCode { get; set; }
        public Nullable<decimal> TPdtAverageCost { get; set; }
        public Nullable<decimal> TPdtAreaCost { get; set; }
        public Nullable<decimal> TPdtAmount { get; set; }
        public Nullable<short> TPdtUseImageCode { get; set; }
        public Nullable<short> TPdtUseIconImage { get; set; }
        public string TPdtTPPuCode { get; set; }
        public Nullable<short> TPdtSerialType { get; set; }
        public Nullable<decimal> TPdtPurchaseFee { get; set; }
        public string TPdtGroupReport { get; set; }
        public Nullable<short> TPdtSlowDay { get; set; }
        public Nullable<short> TPdtDeadDay { get; set; }
        public Nullable<System.DateTime> TPdtLastBalDate { get; set; }
        public string TPdtCreateCode { get; set; }
        public Nullable<System.DateTime> TPdtCreateDate { get; set; }
        public string TPdtEditCode { get; set; }
        public Nullable<System.DateTime> TPdtEditDate { get; set; }
        public string TPdtTextSort { get; set; }
        /// <summary>
        /// TPdtFlag1 and TPdtFlag2 are short values and TPdtFlag3 is a date despite sharing the
        /// Flag name, a pattern repeated on the other classes in this namespace.
        /// </summary>
        public Nullable<short> TPdtFlag1 { get; set; }
        public Nullable<short> TPdtFlag2 { get; set; }
        public Nullable<System.DateTime> TPdtFlag3 { get; set; }
        public Nullable<decimal> TPdtPremiumCost { get; set; }
        public string TPdtTACSCode { get; set; }
        /// <summary>
        /// Start and end dates are separate nullable fields; this class does not check that the
        /// start comes before the end.
        /// </summary>
        public Nullable<System.DateTime> TPdtStartDate { get; set; }
        public Nullable<System.DateTime> TPdtEndDate { get; set; }
        public Nullable<double> TPdtTripDay { get; set; }
        public string TPdtTAILCode { get; set; }
        public string TPdtTCouCode { get; set; }
        public Nullable<short> TPdtONSale { get; set; }
        public Nullable<short> TPdtSetType { get; set; }
        public string TPdtRFID { get; set; }
        public Nullable<short> TPdtHasExpireDate { get; set; }
        public Nullable<short> TPdtRequireCOA { get; set; }
        public string TPdtTBraCode { get; set; }
        public Nullable<short> TPdtDayExpire { get; set; }
        public string TPdtGrade { get; set; }
        public Nullable<decimal> TPdtAdjustCost { get; set; }
        public Nullable<decimal> TPdtLastUnitCost { get; set; }
        public Nullable<short> TPdtUnitRatioType { get; set; }
    
        /// <summary>
        /// Both navigation collections are virtual, so a subclass can override their getters and
        /// setters.
        /// </summary>
        public virtual ICollection<VS4TPOSMB> VS4TPOSMB { get; set; }
        public virtual ICollection<VS4TProduct2> VS4TProduct2 { get; set; }
    }
}
