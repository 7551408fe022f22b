/*
 * Holds one flat document record with no logic and no reference objects. It has a header, client
 * fields stored as plain strings, decimal totals, eight groups of base income, rate, date and
 * amount, and create, edit, confirm, approve and cancel fields. Every total is stored as given:
 * the class never sums the group amounts into TTxTSubTotal or TTxTGrandTotal. The VS4TTaxTrans2AP,
 * VS4TTaxTrans2AR and VS4TTaxTrans2Emp records carry an int of the same type as TTxTID, but no
 * property here connects to them.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTaxTrans
    {
        /// <summary>
        /// A non-nullable int, so it is 0 until set.
        /// </summary>
        public int TTxTID { get; set; }
        public string TTxTNo { get; set; }
        public Nullable<short> TTxTType { get; set; }
        public Nullable<int> TTxTDefaultTax { get; set; }
        public string TTxTBaseModule { get; set; }
        public string TTxTSaveFrom { get; set; }
        public Nullable<short> TTxTYear { get; set; }
        public Nullable<short> TTxTMonth { get; set; }
        public string TTxTTGLTNo { get; set; }
        public string TTxTTGLBCode { get; set; }
        public string TTxTDocNo { get; set; }
        public Nullable<System.DateTime> TTxTDocDate { get; set; }
        public string TTxTTaxNo { get; set; }
        public Nullable<System.DateTime> TTxTTaxDate { get; set; }
        public Nullable<short> TTxTLawType { get; set; }
        /// <summary>
        /// Client details are copied strings, not a reference, so changing a client elsewhere does
        /// not change these values.
        /// </summary>
        public string TTxTClientCode { get; set; }
        public string TTxTClientFullName { get; set; }
        public string TTxTClientAddress { get; set; }
        public string TTxTClientCitizen { get; set; }
        public string TTxTClientTaxNo { get; set; }
        public Nullable<short> TTxTCondition { get; set; }
        public Nullable<short> TTxTStatus { get; set; }
        public string TTxTCurrency { get; set; }
        public Nullable<short> TTxTExceptType { get; set; }
        public string TTxTTaxDesc { get; set; }
        public string TTxTTaxGroup { get; set; }
        public string TTxTTTaxAlias { get; set; }
        public Nullable<System.DateTime> TTxTTaxPeriodNo { get; set; }
        public Nullable<short> TTxTTaxPeriodType { get; set; }
        public Nullable<short> TTxTTaxRefund { get; set; }
        public Nullable<short> TTxTPayType { get; set; }
        public string TTxTR1ATaxNo { get; set; }
        /// <summary>
        /// Amounts are decimal, but TTxTExchangeRate is double and the rates are float. C# has no
        /// implicit conversion between decimal and either of those types, so computing an amount
        /// from them needs an explicit cast.
        /// </summary>
        public Nullable<decimal> TTxTSFUNDTotal { get; set; }
        public Nullable<decimal> TTxTSTAXTotal { get; set; }
        public Nullable<decimal> TTxTSubTotal { get; set; }
        public Nullable<double> TTxTExchangeRate { get; set; }
        public Nullable<decimal> TTxTExceptAmount { get; set; }
        public Nullable<decimal> TTxTZeroAmount { get; set; }
        public Nullable<decimal> TTxTSignTaxAmount { get; set; }
        public Nullable<decimal> TTxTGrandTotal { get; set; }
        /// <summary>
        /// The first group has a VAT amount that the numbered groups lack.
        /// </summary>
        public Nullable<short> TTxTCalcType { get; set; }
        public string TTxTBaseIncome { get; set; }
        public Nullable<float> TTxTTaxRate { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate { get; set; }
        public Nullable<decimal> TTxTBaseAmount { get; set; }
        public Nullable<decimal> TTxTVATAmount { get; set; }
        public Nullable<decimal> TTxTWTaxAmount { get; set; }
        /// <summary>
        /// Groups 1, 2, 3, 4A, 4B, 5 and 6 repeat the same five fields of base income, float rate,
        /// date, base amount and tax amount. Each is nullable and set on its own, and no group is
        /// derived from another.
        /// </summary>
        public string TTxTBaseIncome1 { get; set; }
        public Nullable<float> TTxTTaxRate1 { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate1 { get; set; }
        public Nullable<decimal> TTxTBaseAmount1 { get; set; }
        public Nullable<decimal> TTxTWTaxAmount1 { get; set; }
        public string TTxTBaseIncome2 { get; set; }
        public Nullable<float> TTxTTaxRate2 { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate2 { get; set; }
        public Nullable<decimal> TTxTBaseAmount2 { get; set; }
        public Nullable<decimal> TTxTWTaxAmount2 { get; set; }
        public string TTxTBaseIncome3 { get; set; }
        public Nullable<float> TTxTTaxRate3 { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate3 { get; set; }
        public Nullable<decimal> TTxTBaseAmount3 { get; set; }
        public Nullable<decimal> TTxTWTaxAmount3 { get; set; }
        public string TTxTBaseIncome4A { get; set; }
        public Nullable<float> TTxTTaxRate4A { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate4A { get; set; }
        public Nullable<decimal> TTxTBaseAmount4A { get; set; }
        public Nullable<decimal> TTxTWTaxAmount4A { get; set; }
        public string TTxTBaseIncome4B { get; set; }
        public Nullable<float> TTxTTaxRate4B { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate4B { get; set; }
        public Nullable<decimal> TTxTBaseAmount4B { get; set; }
        public Nullable<decimal> TTxTWTaxAmount4B { get; set; }
        public string TTxTBaseIncome5 { get; set; }
        public Nullable<float> TTxTTaxRate5 { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate5 { get; set; }
        public Nullable<decimal> TTxTBaseAmount5 { get; set; }
        public Nullable<decimal> TTxTWTaxAmount5 { get; set; }
        public string TTxTBaseIncome6 { get; set; }
        public Nullable<float> TTxTTaxRate6 { get; set; }
        public Nullable<System.DateTime> TTxTBaseDate6 { get; set; }
        public Nullable<decimal> TTxTBaseAmount6 { get; set; }
        public Nullable<decimal> TTxTWTaxAmount6 { get; set; }
        public string TTxTDescription { get; set; }
        /// <summary>
        /// Each stage keeps its own by and date values, and the status members are nullable shorts.
        /// The class enforces no order between create, confirm, approve and cancel.
        /// </summary>
        public string TTxTCreateCode { get; set; }
        public string TTxTCreateBy { get; set; }
        public Nullable<System.DateTime> TTxTCreateDate { get; set; }
        public string TTxTEditCode { get; set; }
        public string TTxTEditBy { get; set; }
        public Nullable<System.DateTime> TTxTEditDate { get; set; }
        public Nullable<short> TTxTConfirmStatus { get; set; }
        public string TTxTConfirmBy { get; set; }
        public Nullable<System.DateTime> TTxTConfirmDate { get; set; }
        public Nullable<short> TTxTApproveStatus { get; set; }
        public string TTxTApproveBy { get; set; }
        public Nullable<System.DateTime> TTxTApproveDate { get; set; }
        public string TTxTApproveNote { get; set; }
        public Nullable<short> TTxTRevision { get; set; }
        public Nullable<short> TTxTCancelStatus { get; set; }
        public string TTxTCancelNo { get; set; }
        public string TTxTCancelBy { get; set; }
        public Nullable<System.DateTime> TTxTCancelDate { get; set; }
        public string TTxTCancelNote { get; set; }
        public Nullable<short> TTxTFlag1 { get; set; }
        public Nullable<short> TTxTFlag2 { get; set; }
        public Nullable<System.DateTime> TTxTFlag3 { get; set; }
        /// <summary>
        /// These later totals are also stored as given, with no link to the group amounts.
        /// </summary>
        public string TTxTCustomNo { get; set; }
        public Nullable<System.DateTime> TTxTCustomDate { get; set; }
        public Nullable<decimal> TTxTTotal { get; set; }
        public Nullable<decimal> TTxTTotalIF { get; set; }
        public Nullable<decimal> TTxTTotalFOB { get; set; }
        public string TTxTIncoType { get; set; }
        /// <summary>
        /// The branch is held as a copied code and name, with no reference object.
        /// </summary>
        public string TTxTBranchCode { get; set; }
        public string TTxTBranchName { get; set; }
    }
}
