/*
 * Holds plain property-bag classes whose only behavior is storing values and, in two constructors,
 * creating empty child collections. VS4TARVoucher and VS4TAsset reach related objects through
 * virtual reference and collection properties. VS4TARVoucherPay points back to VS4TARVoucher, so a
 * header and its pay rows can refer to each other in both directions. Nothing here checks that the
 * string codes on child objects match their parent's, and nothing computes totals. Keeping those
 * consistent is left to whatever code fills these objects.
 */
using System;
using System.Collections.Generic;
namespace Syrono.Models
{
    #region "VS4TARVDocRefMB"

    /// <summary>
    /// Every property is an independent auto-property with no validation, so nulls, empty strings
    /// and negative amounts are all stored as given. The collection on VS4TARVoucher is typed to
    /// VS4TARVDocRef, not to this class, so instances of this class cannot be added to it without
    /// converting them first.
    /// </summary>
    public class VS4TARVDocRefMB
    {
        /// <summary>
        /// No default is assigned, so this and every other string property here start as null and
        /// readers must handle null.
        /// </summary>
        public string TRVMTRDRTRVHNo { get; set; }
        /// <summary>
        /// This and TRVMLn are non-nullable int, so an instance that was never filled reads 0
        /// rather than null, and a genuine 0 cannot be told apart from an unset value.
        /// </summary>
        public int TRVMTRDRLn { get; set; }
        public int TRVMLn { get; set; }
        /// <summary>
        /// Unlike the two line fields above, this one is nullable and stays null until it is set.
        /// </summary>
        public Nullable<int> TRVMDocLn { get; set; }
        public string TRVMRefBillNo { get; set; }
        public string TRVMRefDocNo { get; set; }
        public Nullable<System.DateTime> TRVMRefDocDate { get; set; }
        public string TRVMRefNo { get; set; }
        /// <summary>
        /// This is a plain decimal that defaults to 0m, while most other money fields here are
        /// nullable. Adding it to a decimal? lifts the result to decimal?, so 250m plus a null
        /// TRVMCurAmount gives null, not 250.
        /// </summary>
        public decimal TRVMRefDocAmount { get; set; }
        public string TRVMRefDocType { get; set; }
        public Nullable<System.DateTime> TRVMRefDueDate { get; set; }
        public string TRVMCurrency { get; set; }
        /// <summary>
        /// The rate is double while the currency amounts beside it are decimal?, and C# has no
        /// implicit conversion between double and decimal. Combining them needs a cast such as
        /// (decimal?)TRVMCurRate, and that cast throws OverflowException for NaN, infinity or a
        /// value outside the decimal range.
        /// </summary>
        public Nullable<double> TRVMCurRate { get; set; }
        public Nullable<decimal> TRVMCurSubTotal { get; set; }
        /// <summary>
        /// Lifted subtraction propagates null. With TRVMCurSubTotal = 100 and TRVMCurDiscount null,
        /// the difference is null, not 100, so callers that want a missing discount treated as zero
        /// must use GetValueOrDefault() or ?? 0.
        /// </summary>
        public Nullable<decimal> TRVMCurDiscount { get; set; }
        public Nullable<decimal> TRVMCurAmount { get; set; }
        public Nullable<decimal> TRVMAmountRate { get; set; }
        /// <summary>
        /// A short? holds null or -32768 through 32767. Assigning an int needs an explicit cast,
        /// and in an unchecked context (short)40000 wraps to -25536 instead of failing.
        /// </summary>
        public Nullable<short> TRVMType { get; set; }
        public string TRVMTPOSCode { get; set; }
        /// <summary>
        /// The five custom slots are free-form strings, and no code here gives any of them a
        /// meaning or a format.
        /// </summary>
        public string TRVMCustom1 { get; set; }
        public string TRVMCustom2 { get; set; }
        public string TRVMCustom3 { get; set; }
        public string TRVMCustom4 { get; set; }
        public string TRVMCustom5 { get; set; }
        public string TRVMPOSCode { get; set; }
        public string TRVMFactoryCode { get; set; }
        public string TRVMPOSName { get; set; }
        public Nullable<decimal> TRVMCost { get; set; }
        public Nullable<decimal> TRVMOldPrice { get; set; }
        public Nullable<decimal> TRVMPrice { get; set; }
        /// <summary>
        /// Quantities are binary doubles, so sums can carry rounding error: 0.1 + 0.2 evaluates to
        /// 0.30000000000000004, and a test with == against 0.3 fails.
        /// </summary>
        public Nullable<double> TRVMPerQuantity { get; set; }
        public Nullable<double> TRVMUnitFactor { get; set; }
        public Nullable<short> TRVMUnitCalc { get; set; }
        public Nullable<double> TRVMQuantityCalc { get; set; }
        public Nullable<double> TRVMQuantity { get; set; }
        /// <summary>
        /// Each quantity is paired with its own unit code by name only. Nothing links a quantity to
        /// its unit, so changing one leaves the other as it was.
        /// </summary>
        public string TRVMTUntCode { get; set; }
        public Nullable<double> TRVMQuantity2 { get; set; }
        public string TRVMTUntCode2 { get; set; }
        public Nullable<double> TRVMQuantity3 { get; set; }
        public string TRVMTUntCode3 { get; set; }
        /// <summary>
        /// These two amounts are double while TRVMNetAmount below is decimal?, so moving a value
        /// between them needs an explicit cast.
        /// </summary>
        public Nullable<double> TRVMCostAmount { get; set; }
        public Nullable<double> TRVMAmount { get; set; }
        public string TRVMDiscountText { get; set; }
        public Nullable<decimal> TRVMDiscountTotal { get; set; }
        public Nullable<decimal> TRVMNetAmount { get; set; }
        public Nullable<decimal> TRVMNAmountInRate { get; set; }
        public Nullable<decimal> TRVMTaxBase { get; set; }
        public Nullable<short> TRVMVATType { get; set; }
        public Nullable<decimal> TRVMVATTotal { get; set; }
        public string TRVMVATNo { get; set; }
        public string TRVMTAXNo { get; set; }
        /// <summary>
        /// The rate is stored as float, and widening it to double exposes its binary error: 0.03f
        /// read as double is 0.0299999993294477, not 0.03.
        /// </summary>
        public Nullable<float> TRVMWTAXRate { get; set; }
        public Nullable<decimal> TRVMWTAXTotal { get; set; }
        public Nullable<short> TRVMWTAXCond { get; set; }
        public string TRVMWTAXDesc { get; set; }
        public string TRVMDescription { get; set; }
        public string TRVMSourceNo { get; set; }
        public Nullable<int> TRVMSourceLn { get; set; }
        public Nullable<decimal> TRVMCommissionBase { get; set; }
        public Nullable<float> TRVMCommissionRate { get; set; }
        public Nullable<decimal> TRVMCommission { get; set; }
        public Nullable<double> TRVMInterestRate { get; set; }
        public Nullable<decimal> TRVMInterestTotal { get; set; }
        public string TRVMNote { get; set; }
        public string TRVMNote2 { get; set; }
        public Nullable<short> TRVMFlag1 { get; set; }
        public Nullable<short> TRVMFlag2 { get; set; }
        /// <summary>
        /// Flag1 and Flag2 are short? while Flag3 is DateTime?, and the same three-flag pattern
        /// repeats in every class below.
        /// </summary>
        public Nullable<System.DateTime> TRVMFlag3 { get; set; }
    }

    #endregion

    #region "VS4TARVoucher"

    /// <summary>
    /// Header object that owns three child collections and two single references, with no logic
    /// beyond creating the collections.
    /// </summary>
    public class VS4TARVoucher
    {
        /// <summary>
        /// Creating the sets here means a freshly constructed instance can have children added at
        /// once without a null check. The setters stay public, though, so later code can still
        /// replace a set with null.
        /// </summary>
        public VS4TARVoucher()
        {
            this.VS4TARVandReceipt = new HashSet<VS4TARVandReceipt>();
            this.VS4TARVDocRef = new HashSet<VS4TARVDocRef>();
            this.VS4TARVoucherPay = new HashSet<VS4TARVoucherPay>();
        }

        /// <summary>
        /// Starts as null, and no code here generates or checks its value.
        /// </summary>
        public string TRVHNo { get; set; }
        public Nullable<short> TRVHType { get; set; }
        public Nullable<short> TRVHDetailType { get; set; }
        public Nullable<short> TRVHMode { get; set; }
        public Nullable<short> TRVHBalanceFlag { get; set; }
        public Nullable<decimal> TRVHBaseArrear { get; set; }
        public Nullable<decimal> TRVHArrear { get; set; }
        public Nullable<System.DateTime> TRVHDate { get; set; }
        public string TRVHTBraCode { get; set; }
        public Nullable<short> TRVHPaymentStatus { get; set; }
        public string TRVHRefNo { get; set; }
        public Nullable<System.DateTime> TRVHRefDate { get; set; }
        public string TRVHTARNCode { get; set; }
        public string TRVHPayTo { get; set; }
        public string TRVHAddress { get; set; }
        public string TRVHPayTo2 { get; set; }
        public string TRVHAddress2 { get; set; }
        public Nullable<decimal> TRVHCurDiscount { get; set; }
        /// <summary>
        /// Stored as double while the amounts around it are decimal?, so combining them needs an
        /// explicit cast, as on the line-level rate above.
        /// </summary>
        public Nullable<double> TRVHCurRate { get; set; }
        public Nullable<decimal> TRVHCurAmount { get; set; }
        public Nullable<decimal> TRVHSubTotal { get; set; }
        public Nullable<decimal> TRVHDiscount { get; set; }
        public Nullable<decimal> TRVHPayLess { get; set; }
        public Nullable<decimal> TRVHAdjustTotal { get; set; }
        public Nullable<decimal> TRVHFee { get; set; }
        /// <summary>
        /// Neither the net amount nor TRVHTotal is derived from the subtotal, discount, fee and tax
        /// fields. Each holds whatever was last assigned, so totals must be computed and written by
        /// the caller.
        /// </summary>
        public Nullable<decimal> TRVHNetAmount { get; set; }
        public Nullable<decimal> TRVHTaxBase { get; set; }
        public Nullable<decimal> TRVHWTaxTotal { get; set; }
        public Nullable<decimal> TRVHTaxBase2 { get; set; }
        public Nullable<decimal> TRVHWTaxTotal2 { get; set; }
        public Nullable<decimal> TRVHTotal { get; set; }
        public string TRVHNote { get; set; }
        public string TRVHTGLBCode { get; set; }
        public string TRVHTPrjCode { get; set; }
        public Nullable<short> TRVHGLMethod { get; set; }
        public string TRVHTGLTNo { get; set; }
        public string TRVHTTeTNo { get; set; }
        public string TRVHVATNo { get; set; }
        /// <summary>
        /// This period is a DateTime?, while TRVHWTaxPeriodNo further down is a string, so code
        /// comparing the two periods must convert one of them.
        /// </summary>
        public Nullable<System.DateTime> TRVHTaxPeriodNo { get; set; }
        public Nullable<short> TRVHTaxPeriodType { get; set; }
        public Nullable<short> TRVHTaxRefund { get; set; }
        public Nullable<short> TRVHPayType { get; set; }
        public string TRVHTaxNo { get; set; }
        public string TRVHWTaxPeriodNo { get; set; }
        public Nullable<short> TRVHWTaxPeriodType { get; set; }
        /// <summary>
        /// Each payment split is nullable. Adding them with + yields null if any one is null:
        /// cheque 100 plus a null cash value plus bank 50 gives null, not 150, unless each term
        /// uses ?? 0.
        /// </summary>
        public Nullable<decimal> TRVHChequePayment { get; set; }
        public Nullable<decimal> TRVHCashPayment { get; set; }
        public Nullable<decimal> TRVHBankPayment { get; set; }
        public Nullable<decimal> TRVHCardPayment { get; set; }
        public Nullable<decimal> TRVHPayCoupon { get; set; }
        public Nullable<decimal> TRVHPayOther { get; set; }
        public Nullable<decimal> TRVHPayMisc { get; set; }
        public Nullable<decimal> TRVHCutDeposit { get; set; }
        public Nullable<decimal> TRVHCommissionBase { get; set; }
        /// <summary>
        /// This rate is a string while the commission amounts are decimal?, so arithmetic needs
        /// parsing first. decimal.Parse without a culture argument uses the current culture's
        /// decimal separator.
        /// </summary>
        public string TRVHCommissionRate { get; set; }
        public Nullable<decimal> TRVHCommission { get; set; }
        public Nullable<double> TRVHInterestRate { get; set; }
        public Nullable<decimal> TRVHInterestTotal { get; set; }
        public Nullable<short> TRVHCardFlag { get; set; }
        public Nullable<short> TRVHTaxFlag { get; set; }
        /// <summary>
        /// The create, edit, confirm, approve and cancel groups each hold a code or name and a
        /// date. None is filled automatically, so the caller must stamp them.
        /// </summary>
        public string TRVHCreateCode { get; set; }
        public string TRVHCreateBy { get; set; }
        public Nullable<System.DateTime> TRVHCreateDate { get; set; }
        public string TRVHEditCode { get; set; }
        public string TRVHEditBy { get; set; }
        public Nullable<System.DateTime> TRVHEditDate { get; set; }
        public Nullable<short> TRVHConfirmStatus { get; set; }
        public string TRVHConfirmBy { get; set; }
        public Nullable<System.DateTime> TRVHConfirmDate { get; set; }
        public Nullable<short> TRVHApproveStatus { get; set; }
        public string TRVHApproveBy { get; set; }
        public Nullable<System.DateTime> TRVHApproveDate { get; set; }
        public string TRVHApproveNote { get; set; }
        public Nullable<short> TRVHRevision { get; set; }
        public Nullable<short> TRVHCancelStatus { get; set; }
        public string TRVHCancelNo { get; set; }
        public string TRVHCancelBy { get; set; }
        public Nullable<System.DateTime> TRVHCancelDate { get; set; }
        public string TRVHCancelNote { get; set; }
        public Nullable<short> TRVHFlag1 { get; set; }
        public Nullable<short> TRVHFlag2 { get; set; }
        public Nullable<System.DateTime> TRVHFlag3 { get; set; }
        public string TRVHRefNo2 { get; set; }
        public string TRVHDescription { get; set; }
        public string TRVHRefNo3 { get; set; }
        public string TRVHRefNo4 { get; set; }

        /// <summary>
        /// Navigation properties are virtual, so a derived type may override them. The single
        /// references are not created by the constructor and stay null until assigned.
        /// </summary>
        public virtual VS4TAR VS4TAR { get; set; }
        public virtual ICollection<VS4TARVandReceipt> VS4TARVandReceipt { get; set; }
        public virtual ICollection<VS4TARVDocRef> VS4TARVDocRef { get; set; }
        public virtual VS4TProject VS4TProject { get; set; }
        /// <summary>
        /// Adding a VS4TARVoucherPay here does not set that row's VS4TARVoucher property, and
        /// setting the row's property does not add it here. Both sides must be set if both are
        /// read.
        /// </summary>
        public virtual ICollection<VS4TARVoucherPay> VS4TARVoucherPay { get; set; }
    }

    #endregion

    #region "VS4TARVoucherPay"

    /// <summary>
    /// One payment row, whose number and line fields carry no link to a header beyond the values
    /// assigned. TRVRLn defaults to 0 like the other int line fields.
    /// </summary>
    public class VS4TARVoucherPay
    {
        public string TRVRTRVHNo { get; set; }
        public int TRVRLn { get; set; }
        public Nullable<short> TRVRIsChange { get; set; }
        public string TRVRReceiveType { get; set; }
        public string TRVRCurrency { get; set; }
        public string TRVRTBnkCode { get; set; }
        public Nullable<System.DateTime> TRVRTransferDate { get; set; }
        public Nullable<System.DateTime> TRVRCashDate { get; set; }
        public string TRVRDocNo { get; set; }
        public string TRVRBankBranch { get; set; }
        public Nullable<short> TRVRAccountType { get; set; }
        public string TRVRAccountName { get; set; }
        public string TRVRAccountNumber { get; set; }
        public string TRVRTBCDNo { get; set; }
        public string TRVRCardCode { get; set; }
        public string TRVRCardType { get; set; }
        public string TRVRCardName { get; set; }
        public string TRVRCardNo { get; set; }
        public string TRVRCardExpire { get; set; }
        /// <summary>
        /// Stored as double while the amounts below are decimal?, so deriving TRVRAmountInRate from
        /// TRVRAmount needs an explicit cast.
        /// </summary>
        public Nullable<double> TRVRExchangeRate { get; set; }
        public Nullable<decimal> TRVRAmount { get; set; }
        public Nullable<decimal> TRVRAmountInRate { get; set; }
        public Nullable<decimal> TRVRAdjustTotal { get; set; }
        public Nullable<decimal> TRVRDiscount { get; set; }
        public Nullable<decimal> TRVRFee { get; set; }
        public Nullable<short> TRVRFeeProvide { get; set; }
        /// <summary>
        /// The net amount is stored, not computed, so it does not change when the fee, discount or
        /// adjustment fields change.
        /// </summary>
        public Nullable<decimal> TRVRNetAmount { get; set; }
        public string TRVRTCBBNo { get; set; }
        public string TRVRNote { get; set; }
        public Nullable<short> TRVRFlag1 { get; set; }
        public Nullable<short> TRVRFlag2 { get; set; }
        public Nullable<System.DateTime> TRVRFlag3 { get; set; }
        public Nullable<short> TRVRDocType { get; set; }
        public string TRVRCollectNo { get; set; }

        /// <summary>
        /// These three references start null, and nothing here keeps them in step with the string
        /// code fields above.
        /// </summary>
        public virtual VS4TARVoucher VS4TARVoucher { get; set; }
        public virtual VS4TCompanyBank VS4TCompanyBank { get; set; }
        public virtual VS4TPaymentType VS4TPaymentType { get; set; }
    }

    #endregion

    #region "VS4TARWelfare"

    /// <summary>
    /// Holds only codes, names, flags and a rate kept as a string, so any numeric use of TARWRate
    /// must parse it first.
    /// </summary>
    public class VS4TARWelfare
    {
        public string TARWCode { get; set; }
        public string TARWName { get; set; }
        public string TARWName2 { get; set; }
        public string TARWDocCode { get; set; }
        public Nullable<short> TARWFlag1 { get; set; }
        public Nullable<short> TARWFlag2 { get; set; }
        public Nullable<System.DateTime> TARWFlag3 { get; set; }
        public string TARWRate { get; set; }
    }

    #endregion

    #region "VS4TAsset"

    /// <summary>
    /// Same pattern as VS4TARVoucher: scalar fields plus virtual navigation, with no validation or
    /// derived values.
    /// </summary>
    public class VS4TAsset
    {
        /// <summary>
        /// All five child sets are created empty here, so Add works on a new instance without a
        /// null check.
        /// </summary>
        public VS4TAsset()
        {
            this.VS4TAssetFixMB = new HashSet<VS4TAssetFixMB>();
            this.VS4TAssetFixReq = new HashSet<VS4TAssetFixReq>();
            this.VS4TAssetMB = new HashSet<VS4TAssetMB>();
            this.VS4TAssetPMMB = new HashSet<VS4TAssetPMMB>();
            this.VS4TAssetSub = new HashSet<VS4TAssetSub>();
        }

        public string TAssCode { get; set; }
        public string TAssNo { get; set; }
        public string TAssAlias { get; set; }
        public string TAssName { get; set; }
        public string TAssName2 { get; set; }
        public string TAssTAPNCode { get; set; }
        public string TAssDebitCode { get; set; }
        public string TAssCreditCode { get; set; }
        public string TAssTACCCode { get; set; }
        public string TAssTAsTCode { get; set; }
        public string TAssTAseCode { get; set; }
        public Nullable<short> TAssMethod { get; set; }
        public string TAssTCstAlias { get; set; }
        public Nullable<double> TAssQuantity { get; set; }
        public string TAssTUntCode { get; set; }
        public string TAssNote { get; set; }
        public string TAssNote2 { get; set; }
        public string TAssCustom1 { get; set; }
        public string TAssCustom2 { get; set; }
        public string TAssCustom3 { get; set; }
        public string TAssCustom4 { get; set; }
        /// <summary>
        /// Property names are case-sensitive, and this one is spelled TAsscustom5 with a lower-case
        /// c. Code or mappings written as TAssCustom5 will not bind to it.
        /// </summary>
        public string TAsscustom5 { get; set; }
        public Nullable<short> TAssUnitType { get; set; }
        public string TAssTPrjCode { get; set; }
        public string TAssTSecCode { get; set; }
        public string TAssTDepCode { get; set; }
        public string TAssTDivCode { get; set; }
        public string TAssTBraCode { get; set; }
        public string TAssLocation { get; set; }
        public string TAssIcon1 { get; set; }
        public string TAssImage1 { get; set; }
        public string TAssImage2 { get; set; }
        public Nullable<decimal> TAssStandardCost { get; set; }
        public Nullable<decimal> TAssTotalCost { get; set; }
        public string TAssRefNo { get; set; }
        public Nullable<System.DateTime> TAssRefDate { get; set; }
        public string TAssRefNoCost { get; set; }
        public string TAssReceiveNo { get; set; }
        public Nullable<System.DateTime> TAssReceiveDate { get; set; }
        public string TAssReceiveBy { get; set; }
        public Nullable<System.DateTime> TAssDateCalcStart { get; set; }
        public string TAssMainTAssCode { get; set; }
        public string TAssManuFacture { get; set; }
        public string TAssBrandName { get; set; }
        public string TAssModel { get; set; }
        public string TAssSerialNo { get; set; }
        public string TAssRFID { get; set; }
        public string TAssMAP { get; set; }
        public string TAsssPolicy { get; set; }
        public string TAssCompInsurance { get; set; }
        public string TAssInsuranceNo { get; set; }
        /// <summary>
        /// The insurance age is a double and its unit is a separate string, so the number alone
        /// does not say which unit it counts in.
        /// </summary>
        public Nullable<double> TAssAgeInsurance { get; set; }
        public string TAssAgeInsUnit { get; set; }
        public Nullable<System.DateTime> TAssInsuranceSDate { get; set; }
        public Nullable<System.DateTime> TAssInsuranceEDate { get; set; }
        public Nullable<double> TAssInsurPremium { get; set; }
        public Nullable<double> TAssAmount { get; set; }
        /// <summary>
        /// The year and month for the "Befor" values are separate short? fields, so a period is
        /// only complete when both are set.
        /// </summary>
        public Nullable<short> TAssBeforPeriodY { get; set; }
        public Nullable<short> TAssBeforPeriodM { get; set; }
        public Nullable<decimal> TAssBeforInAmass { get; set; }
        public Nullable<decimal> TAssBeforInNet { get; set; }
        public Nullable<decimal> TAssBeforOutAmass { get; set; }
        public Nullable<decimal> TAssBeforOutNet { get; set; }
        public Nullable<decimal> TAssBeforAdjust { get; set; }
        public Nullable<decimal> TAssBeforInAmount { get; set; }
        public Nullable<decimal> TAssBeforOutAmount { get; set; }
        public string TAssTACTAlias { get; set; }
        public Nullable<double> TAssRate { get; set; }
        /// <summary>
        /// The age is short? with a short? unit, while the usage age is int? with a string unit.
        /// Code converting between the two needs casts and a way to compare the two unit forms.
        /// </summary>
        public Nullable<short> TAssAge { get; set; }
        public Nullable<short> TAssAgeUnit { get; set; }
        public Nullable<int> TAssAgeUse { get; set; }
        public string TAssAgeUseUnit { get; set; }
        public Nullable<System.DateTime> TAssDateCalcEnd { get; set; }
        /// <summary>
        /// The balance is double while the cost and net fields are decimal?, so comparisons or sums
        /// across them need explicit casts.
        /// </summary>
        public Nullable<double> TAssBalance { get; set; }
        public Nullable<System.DateTime> TAssSaleDate { get; set; }
        public Nullable<double> TAssSalePrice { get; set; }
        public string TAssSaleRefNo { get; set; }
        public Nullable<System.DateTime> TAssSaleRefDate { get; set; }
        public Nullable<decimal> TAssSalvageCost { get; set; }
        /// <summary>
        /// A short? caps the stored period count at 32767, and an unchecked cast from a larger int
        /// wraps to a negative value.
        /// </summary>
        public Nullable<short> TAssTotalPeriod { get; set; }
        public string TAssPeriodUnit { get; set; }
        public Nullable<short> TAssCheckStatus { get; set; }
        public Nullable<short> TAssCostStatus { get; set; }
        public Nullable<short> TAssStatus { get; set; }
        public Nullable<short> TAssStatusAsset { get; set; }
        public Nullable<short> TAssStatusAmount { get; set; }
        public string TAssOwnerCode { get; set; }
        public string TAssOwnerName { get; set; }
        public Nullable<System.DateTime> TAssOwnerDate { get; set; }
        /// <summary>
        /// The daily amount is double, unlike the decimal? period amount below, so mixing them
        /// needs a cast.
        /// </summary>
        public Nullable<double> TAssDayAmount { get; set; }
        public Nullable<decimal> TAssPurPrice { get; set; }
        public Nullable<System.DateTime> TAssPurDate { get; set; }
        public string TAssSaleCode { get; set; }
        public Nullable<decimal> TAssCost { get; set; }
        public Nullable<short> TAssPeriodYear { get; set; }
        public Nullable<short> TAssPeriodMonth { get; set; }
        public Nullable<decimal> TAssPeriodAmount { get; set; }
        public Nullable<short> TAssStatusGL { get; set; }
        public Nullable<decimal> TAssSaleAmass { get; set; }
        public Nullable<decimal> TAssSaleAmount { get; set; }
        public Nullable<decimal> TAssAmass { get; set; }
        public Nullable<decimal> TAssAmountNet { get; set; }
        public string TAssTextSort { get; set; }
        /// <summary>
        /// The adjustment year and month are short?, while the adjustment amounts are double?
        /// rather than decimal?.
        /// </summary>
        public Nullable<short> TAssAjustYear { get; set; }
        public Nullable<short> TAssAjustMonth { get; set; }
        public Nullable<double> TAssAjustAmount { get; set; }
        public Nullable<double> TAssAjustDayAmount { get; set; }
        public Nullable<double> TAssAjustAmass { get; set; }
        public string TAssSaleMark { get; set; }
        public Nullable<double> TAssWatt { get; set; }
        public Nullable<short> TAssShape { get; set; }
        /// <summary>
        /// The dimensions are float, which keeps about seven significant digits, so fine
        /// measurements may not round-trip exactly.
        /// </summary>
        public Nullable<float> TAssWidth { get; set; }
        public Nullable<float> TAssLength { get; set; }
        public Nullable<float> TAssHeight { get; set; }
        public Nullable<float> TAssWeight { get; set; }
        public Nullable<double> TAssCapacity { get; set; }
        public string TAssDescription { get; set; }
        public string TAssCreateCode { get; set; }
        public string TAssCreateBy { get; set; }
        public Nullable<System.DateTime> TAssCreateDate { get; set; }
        public string TAssEditCode { get; set; }
        public string TAssEditBy { get; set; }
        public Nullable<System.DateTime> TAssEditDate { get; set; }
        public Nullable<short> TAssFlag1 { get; set; }
        public Nullable<short> TAssFlag2 { get; set; }
        public Nullable<System.DateTime> TAssFlag3 { get; set; }
        public Nullable<double> TAssFuelUseRate { get; set; }
        public string TAssFuelType { get; set; }
        public string TAssBarcode { get; set; }

        /// <summary>
        /// The single references stay null until assigned, and nothing here ties them to the string
        /// type and section codes above.
        /// </summary>
        public virtual VS4TAssetSection VS4TAssetSection { get; set; }
        public virtual VS4TAssetType VS4TAssetType { get; set; }
        /// <summary>
        /// These collections use reference equality, since none of these classes overrides Equals.
        /// The same instance added twice is kept once, but two instances with equal fields are both
        /// kept.
        /// </summary>
        public virtual ICollection<VS4TAssetFixMB> VS4TAssetFixMB { get; set; }
        public virtual ICollection<VS4TAssetFixReq> VS4TAssetFixReq { get; set; }
        public virtual ICollection<VS4TAssetMB> VS4TAssetMB { get; set; }
        public virtual ICollection<VS4TAssetPMMB> VS4TAssetPMMB { get; set; }
        public virtual ICollection<VS4TAssetSub> VS4TAssetSub { get; set; }
    }

    #endregion

    #region "VS4TAsset2Alias"

    /// <summary>
    /// A link object holding two code strings and flags. Nothing checks that either code exists or
    /// that a pair is unique.
    /// </summary>
    public class VS4TAsset2Alias
    {
        public string TA2ATAssCode { get; set; }
        public string TA2ATAsACode { get; set; }
        public Nullable<short> TA2AFlag1 { get; set; }
        public Nullable<short> TA2AFlag2 { get; set; }
        public Nullable<System.DateTime> TA2AFlag3 { get; set; }
    }

    #endregion

    #region "VS4TAsset2Mold"

    /// <summary>
    /// Same link shape as VS4TAsset2Alias, pairing two code strings with no validation.
    /// </summary>
    public class VS4TAsset2Mold
    {
        public string TA2MTAssCode { get; set; }
        public string TA2MTMolCode { get; set; }
        public Nullable<short> TA2MFlag1 { get; set; }
        public Nullable<short> TA2MFlag2 { get; set; }
        public Nullable<System.DateTime> TA2MFlag3 { get; set; }
    }

    #endregion

    #region "VS4TAssetAlias"

    /// <summary>
    /// The type and section codes are plain strings, with no navigation property to resolve them.
    /// </summary>
    public class VS4TAssetAlias
    {
        public string TAsACode { get; set; }
        public string TAsAName { get; set; }
        public string TAsAName2 { get; set; }
        public string TAsATAsTCode { get; set; }
        public Nullable<short> TAsAFlag1 { get; set; }
        public Nullable<short> TAsAFlag2 { get; set; }
        public Nullable<System.DateTime> TAsAFlag3 { get; set; }
        public string TAsATSecCode { get; set; }
    }

    #endregion

    #region "VS4TAssetAllocate"

    /// <summary>
    /// The line number is a non-nullable int that defaults to 0, so lines that were never numbered
    /// all read 0.
    /// </summary>
    public class VS4TAssetAllocate
    {
        public string TAsATAssCode { get; set; }
        public int TAsALn { get; set; }
        public string TAsATBraCode { get; set; }
        public string TAsATDivCode { get; set; }
        public string TAsATDepCode { get; set; }
        public string TAsATSecCode { get; set; }
        public string TAsADescription { get; set; }
        public string TAsADescription2 { get; set; }
        public Nullable<short> TAsAFlag1 { get; set; }
        public Nullable<short> TAsAFlag2 { get; set; }
        public Nullable<System.DateTime> TAsAFlag3 { get; set; }
        /// <summary>
        /// The share ratio is kept as text, so any arithmetic on it needs parsing, and its format
        /// is not enforced here.
        /// </summary>
        public string TAsAShareRatioText { get; set; }
    }

    #endregion

}
