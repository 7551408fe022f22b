/*
 * Holds one VS4TARInvoice record as settable properties, with references to a VS4TAR and a
 * VS4TProject object and two child collections, VS4TARInvoiceMB and VS4TARInvoicePay. The child
 * objects point back through their own VS4TARInvoice property. The class has no logic: no total,
 * rate or status is worked out from another, so code that changes one amount must update every
 * field that depends on it. Almost every value is nullable, so null means "not set" and readers
 * must check HasValue or use ?? before doing arithmetic. Properties mix decimal, double and float,
 * and C# needs an explicit cast to combine decimal with either of the others.
 */
using System;
using System.Collections.Generic;
namespace Syrono.Models
{
    public partial class VS4TARInvoice
    {
        /// <summary>
        /// Starts both child collections as empty HashSet instances, so a new object can take Add
        /// calls straight away without a null check. A HashSet also ignores a second Add of the
        /// same object instance.
        /// </summary>
        public VS4TARInvoice()
        {
            this.VS4TARInvoiceMB = new HashSet<VS4TARInvoiceMB>();
            this.VS4TARInvoicePay = new HashSet<VS4TARInvoicePay>();
        }
    
        public string TIvoNo { get; set; }
        /// <summary>
        /// This is the only byte-typed value here, so it holds 0 to 255. Assigning an int or short
        /// to it needs a cast, and in the default unchecked context a cast of 256 wraps to 0.
        /// </summary>
        public Nullable<byte> TIvoBalanceFlag { get; set; }
        public Nullable<short> TIvoType { get; set; }
        public string TIvoTRBKCode { get; set; }
        public string TIvoTRCACode { get; set; }
        public Nullable<short> TIvoMode { get; set; }
        /// <summary>
        /// Comparisons on nullable dates are lifted. TIvoDueDate &lt; TIvoDate and TIvoDueDate
        /// &gt;= TIvoDate are both false when either side is null, so a null date neither passes
        /// nor fails a range test on comparison alone.
        /// </summary>
        public Nullable<System.DateTime> TIvoDate { get; set; }
        public Nullable<System.DateTime> TIvoDueDate { get; set; }
        public Nullable<short> TIvoGLMethod { get; set; }
        public string TIvoTGLTNo { get; set; }
        public string TIvoTTeTNo { get; set; }
        public string TIvoTaxNo { get; set; }
        public string TIvoRefNo { get; set; }
        public Nullable<System.DateTime> TIvoRefDate { get; set; }
        public string TIvoRefNo2 { get; set; }
        public Nullable<System.DateTime> TIvoRefDate2 { get; set; }
        public string TIvoPONo { get; set; }
        public string TIvoSOCode { get; set; }
        public string TIvoJobCode { get; set; }
        public string TIvoTJobNo { get; set; }
        public Nullable<int> TIvoTJbMLn { get; set; }
        public string TIvoTPrjCode { get; set; }
        public string TIvoTBraCode { get; set; }
        public string TIvoTEmpCode { get; set; }
        public string TIvoSaleName { get; set; }
        public Nullable<System.DateTime> TIvoDeliveryDate { get; set; }
        public string TIvoDeliveryTo { get; set; }
        public string TIvoTARNCode { get; set; }
        public string TIvoTARDCode { get; set; }
        public string TIvoContactNote { get; set; }
        public string TIvoContactName { get; set; }
        public string TIvoCustomerName { get; set; }
        public string TIvoCusAddress { get; set; }
        public string TIvoCustomerName2 { get; set; }
        public string TIvoCusAddress2 { get; set; }
        public string TIvoConsignee { get; set; }
        public string TIvoNotifyParty { get; set; }
        public Nullable<decimal> TIvoCostTotal { get; set; }
        public Nullable<short> TIvoPriceChannel { get; set; }
        public string TIvoChannelName { get; set; }
        public Nullable<decimal> TIvoDiscountList { get; set; }
        /// <summary>
        /// Arithmetic on these nullable decimals carries null through. With TIvoSubTotal at 500m
        /// and TIvoDiscountTotal null, TIvoSubTotal - TIvoDiscountTotal gives null, not 500m, so
        /// treating a missing part as zero needs (TIvoDiscountTotal ?? 0m).
        /// </summary>
        public Nullable<decimal> TIvoSubTotal { get; set; }
        public string TIvoDiscountText { get; set; }
        public Nullable<decimal> TIvoDiscountTotal { get; set; }
        public Nullable<decimal> TIvoNetTotal { get; set; }
        public string TIvoDepositText { get; set; }
        public Nullable<decimal> TIvoDeposit { get; set; }
        public Nullable<decimal> TIvoTotal { get; set; }
        public Nullable<decimal> TIvoTotalFOB { get; set; }
        public string TIvoTCurCode { get; set; }
        /// <summary>
        /// This is a double, so combining it with the decimal totals needs a cast. For example,
        /// (decimal)35.5 * 1000.00m gives 35500.000m. The cast throws OverflowException for NaN,
        /// infinity or a value outside the decimal range.
        /// </summary>
        public Nullable<double> TIvoExchangeRate { get; set; }
        public Nullable<decimal> TIvoTotalInRate { get; set; }
        public Nullable<short> TIvoVATType { get; set; }
        /// <summary>
        /// TIvoVATRate and TIvoWTaxRate are float, and the path to decimal changes the result.
        /// (decimal)0.07f gives 0.07m, because float-to-decimal keeps 7 significant digits.
        /// Widening to double first, (decimal)(double)0.07f, gives 0.0700000002980232m.
        /// </summary>
        public Nullable<float> TIvoVATRate { get; set; }
        public Nullable<decimal> TIvoTaxBase { get; set; }
        public Nullable<decimal> TIvoVATTotal { get; set; }
        public Nullable<decimal> TIvoGrandTotal { get; set; }
        public Nullable<decimal> TIvoNOTAXTotal { get; set; }
        public Nullable<decimal> TIvoWTaxBase { get; set; }
        public Nullable<float> TIvoWTaxRate { get; set; }
        public Nullable<decimal> TIvoWTaxTotal { get; set; }
        public Nullable<decimal> TIvoNetPayment { get; set; }
        public Nullable<decimal> TIvoBaseArrears { get; set; }
        public Nullable<decimal> TIvoArrears { get; set; }
        public Nullable<decimal> TIvoAdjustTotal { get; set; }
        public Nullable<decimal> TIvoBaseAvailable { get; set; }
        public Nullable<decimal> TIvoAvailable { get; set; }
        public Nullable<decimal> TIvoRewardTotal { get; set; }
        public Nullable<decimal> TIvoPremiumTotal { get; set; }
        public Nullable<decimal> TIvoCommissionBase { get; set; }
        /// <summary>
        /// Unlike the decimal TIvoCommissionBase and TIvoCommission, the rate is a string. It has
        /// to be parsed, for example with decimal.TryParse, before any calculation, and null or
        /// non-numeric text must be handled at that point.
        /// </summary>
        public string TIvoCommissionRate { get; set; }
        public Nullable<decimal> TIvoCommission { get; set; }
        public string TIvoBaseIncoType { get; set; }
        public string TIvoIncoType { get; set; }
        public string TIvoIncoTerms { get; set; }
        public Nullable<decimal> TIvoOtherFee { get; set; }
        public Nullable<decimal> TIvoTransportFee { get; set; }
        public Nullable<decimal> TIvoHandlingFee { get; set; }
        public Nullable<decimal> TIvoFreightFee { get; set; }
        public Nullable<decimal> TIvoInsurance { get; set; }
        /// <summary>
        /// Holds a nullable decimal, so only numeric values can be stored here, not text.
        /// </summary>
        public Nullable<decimal> TIvoTransportDesc { get; set; }
        public Nullable<decimal> TIvoDuty { get; set; }
        public string TIvoShipBy { get; set; }
        public string TIvoCountryOrigin { get; set; }
        public string TIvoDestination { get; set; }
        public string TIvoCondition { get; set; }
        public Nullable<short> TIvoConditionDay { get; set; }
        /// <summary>
        /// TIvoCondition1 is a nullable float while TIvoCondition is a string, so moving a value
        /// between the two needs formatting or parsing.
        /// </summary>
        public Nullable<float> TIvoCondition1 { get; set; }
        public Nullable<short> TIvoConditionDay1 { get; set; }
        public string TIvoPaymentNote { get; set; }
        public string TIvoStatementNote { get; set; }
        public string TIvoTShpCode { get; set; }
        public string TIvoDeliveryNote { get; set; }
        public string TIvoPackingNote { get; set; }
        public string TIvoCustom1 { get; set; }
        public string TIvoCustom2 { get; set; }
        public string TIvoCustom3 { get; set; }
        public string TIvoCustom4 { get; set; }
        public string TIvoCustom5 { get; set; }
        public string TIvoCustom6 { get; set; }
        public string TIvoCartonName { get; set; }
        public Nullable<double> TIvoTotalCarton { get; set; }
        public Nullable<double> TIvoTotalNW { get; set; }
        public Nullable<double> TIvoTotalGW { get; set; }
        public Nullable<short> TIvoDayAvailable { get; set; }
        public string TIvoDescription { get; set; }
        public string TIvoTSOTCode { get; set; }
        public Nullable<short> TIvoDeliveryStatus { get; set; }
        public Nullable<short> TIvoBillStatus { get; set; }
        public Nullable<short> TIvoCardFlag { get; set; }
        public Nullable<short> TIvoTaxFlag { get; set; }
        public string TIvoCreateCode { get; set; }
        public string TIvoCreateBy { get; set; }
        public Nullable<System.DateTime> TIvoCreateDate { get; set; }
        public string TIvoEditCode { get; set; }
        public string TIvoEditBy { get; set; }
        public Nullable<System.DateTime> TIvoEditDate { get; set; }
        public Nullable<short> TIvoConfirmStatus { get; set; }
        public string TIvoConfirmBy { get; set; }
        public Nullable<System.DateTime> TIvoConfirmDate { get; set; }
        public Nullable<short> TIvoApproveStatus { get; set; }
        public string TIvoApproveBy { get; set; }
        public Nullable<System.DateTime> TIvoApproveDate { get; set; }
        public string TIvoApproveNote { get; set; }
        public Nullable<short> TIvoRevision { get; set; }
        public Nullable<short> TIvoCancelStatus { get; set; }
        public string TIvoCancelNo { get; set; }
        public string TIvoCancelBy { get; set; }
        public Nullable<System.DateTime> TIvoCancelDate { get; set; }
        public string TIvoCancelNote { get; set; }
        /// <summary>
        /// TIvoFlag1 and TIvoFlag2 are nullable shorts and TIvoFlag3 is a nullable DateTime.
        /// Nothing in this class reads or sets them.
        /// </summary>
        public Nullable<short> TIvoFlag1 { get; set; }
        public Nullable<short> TIvoFlag2 { get; set; }
        public Nullable<System.DateTime> TIvoFlag3 { get; set; }
        public string TIvoTRouCode { get; set; }
        public string TIvoCustomNo { get; set; }
        public Nullable<System.DateTime> TIvoCustomDate { get; set; }
        public Nullable<decimal> TIvoPMCostTotal { get; set; }
        public Nullable<int> TIvoTOTNLn { get; set; }
        public Nullable<short> TIvoDeliveryCond { get; set; }
        public Nullable<System.DateTime> TIvoLoadingDate { get; set; }
        public Nullable<System.DateTime> TIvoStartAgingDate { get; set; }
        public Nullable<short> TIvoIgnoreArrears { get; set; }
        public string TIvoBoxList { get; set; }
        public Nullable<double> TIvoExchangeRate2 { get; set; }
        public string TIvoNote { get; set; }
        public Nullable<double> TIvoTotalQuantity { get; set; }
        public string TIvoTPOSCode { get; set; }
        public Nullable<short> TIvoReceiptStatus { get; set; }
        public Nullable<short> TIvoManualArrear { get; set; }
        public Nullable<short> TIvoCardStatus { get; set; }
        public string TIvoRefNo3 { get; set; }
        public string TIvoTARWCode { get; set; }
        public Nullable<double> TIvoTotalVolumeM { get; set; }
        public string TIvoRefNo4 { get; set; }
        public Nullable<System.DateTime> TIvoLastPayDate { get; set; }
        public Nullable<short> TIvoInvoiceStatus { get; set; }
        public Nullable<short> TIvoCNStatus { get; set; }
    
        /// <summary>
        /// The navigation references are virtual, so a derived type may override their getters and
        /// setters. The constructor leaves VS4TAR and VS4TProject null, so code that reaches
        /// through them must check for null first.
        /// </summary>
        public virtual VS4TAR VS4TAR { get; set; }
        /// <summary>
        /// Both collections are typed as ICollection, so any collection, or null, can be assigned.
        /// Duplicate instances are ignored only while the HashSet made by the constructor is still
        /// in place.
        /// </summary>
        public virtual ICollection<VS4TARInvoiceMB> VS4TARInvoiceMB { get; set; }
        public virtual ICollection<VS4TARInvoicePay> VS4TARInvoicePay { get; set; }
        public virtual VS4TProject VS4TProject { get; set; }
    }
}
