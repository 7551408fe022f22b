/*
 * Models one header record and its lines. The constructor seeds VS4TCashRequestMB with an empty
 * HashSet, and each VS4TCashRequestMB points back through its own VS4TCashRequest property. The
 * header holds decimal amounts for the sub total, discounts, fee, taxes, cheque, cash and bank
 * payments, deposit cut, commission and interest. It also carries the usual create, edit, confirm,
 * approve and cancel audit fields. No total is computed here: every amount is an auto-property
 * holding whatever was assigned, so keeping TCRQTotal consistent with its parts falls to the code
 * that fills it.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TCashRequest
    {
        public VS4TCashRequest()
        {
            // Starts the lines as an empty set rather than null, so Add works straight after
            // construction; the public setter can still replace it or set it to null.
            this.VS4TCashRequestMB = new HashSet<VS4TCashRequestMB>();
        }
    
        public string TCRQNo { get; set; }
        public Nullable<System.DateTime> TCRQDate { get; set; }
        public Nullable<short> TCRQType { get; set; }
        public Nullable<short> TCRQDetailType { get; set; }
        public Nullable<short> TCRQBalanceFlag { get; set; }
        /// <summary>
        /// TCRQBaseArrear and TCRQArrear are separate nullable decimals, and nothing here derives
        /// one from the other.
        /// </summary>
        public Nullable<decimal> TCRQBaseArrear { get; set; }
        public Nullable<decimal> TCRQArrear { get; set; }
        public string TCRQRefNo { get; set; }
        public Nullable<System.DateTime> TCRQRefDate { get; set; }
        public string TCRQRefNo2 { get; set; }
        public Nullable<short> TCRQPaymentStatus { get; set; }
        public string TCRQTBraCode { get; set; }
        public string TCRQTAPNCode { get; set; }
        public string TCRQPayTo { get; set; }
        public string TCRQAddress { get; set; }
        public string TCRQCurrency { get; set; }
        public Nullable<decimal> TCRQSubTotal { get; set; }
        /// <summary>
        /// TCRQCurRate is typed as string, while the rate on each VS4TCashRequestMB line is a
        /// nullable double, so moving a value between them needs an explicit parse or format.
        /// </summary>
        public string TCRQCurRate { get; set; }
        public Nullable<decimal> TCRQCurAmount { get; set; }
        public Nullable<decimal> TCRQCurDiscount { get; set; }
        public Nullable<decimal> TCRQDiscount { get; set; }
        public Nullable<decimal> TCRQPayLess { get; set; }
        public Nullable<decimal> TCRQAdjustTotal { get; set; }
        public Nullable<decimal> TCRQFee { get; set; }
        /// <summary>
        /// Neither TCRQNetAmount, TCRQTotal nor the tax totals are derived from the fields above
        /// them, and null here means unset, not zero.
        /// </summary>
        public Nullable<decimal> TCRQNetAmount { get; set; }
        public Nullable<decimal> TCRQTaxBase { get; set; }
        public Nullable<decimal> TCRQWTAXTotal { get; set; }
        public Nullable<decimal> TCRQTaxBase2 { get; set; }
        public Nullable<decimal> TCRQWTAXTotal2 { get; set; }
        public Nullable<decimal> TCRQTotal { get; set; }
        public string TCRQNote { get; set; }
        public string TCRQTGLBCode { get; set; }
        public string TCRQTPrjCode { get; set; }
        public Nullable<short> TCRQGLMethod { get; set; }
        public string TCRQTGLTNo { get; set; }
        public string TCRQTTeTNo { get; set; }
        public string TCRQVATNo { get; set; }
        /// <summary>
        /// TCRQTaxPeriodNo is a nullable DateTime, while TCRQWTaxPeriodNo below is a string, so the
        /// two period fields cannot be compared directly.
        /// </summary>
        public Nullable<System.DateTime> TCRQTaxPeriodNo { get; set; }
        public Nullable<short> TCRQTaxPeriodType { get; set; }
        public Nullable<short> TCRQTaxRefund { get; set; }
        public Nullable<short> TCRQPayType { get; set; }
        public string TCRQTaxNo { get; set; }
        public string TCRQWTaxPeriodNo { get; set; }
        public Nullable<short> TCRQWTaxPeriodType { get; set; }
        public Nullable<decimal> TCRQChequePayment { get; set; }
        public Nullable<decimal> TCRQCashPayment { get; set; }
        public Nullable<decimal> TCRQBankPayment { get; set; }
        public Nullable<decimal> TCRQCutDeposit { get; set; }
        public Nullable<decimal> TCRQCommissionBase { get; set; }
        /// <summary>
        /// The rates mix types: the commission rate is float and the interest rate double, while
        /// the amounts they go with are decimal. C# needs an explicit cast before multiplying, for
        /// example (decimal)TCRQCommissionRate * TCRQCommissionBase.
        /// </summary>
        public Nullable<float> TCRQCommissionRate { get; set; }
        public Nullable<decimal> TCRQCommission { get; set; }
        public Nullable<double> TCRQInterestRate { get; set; }
        public Nullable<decimal> TCRQInterestTotal { get; set; }
        public Nullable<short> TCRQCardFlag { get; set; }
        public Nullable<short> TCRQTaxFlag { get; set; }
        public string TCRQCreateCode { get; set; }
        public string TCRQCreateBy { get; set; }
        public Nullable<System.DateTime> TCRQCreateDate { get; set; }
        public string TCRQEditCode { get; set; }
        public string TCRQEditBy { get; set; }
        public Nullable<System.DateTime> TCRQEditDate { get; set; }
        public Nullable<short> TCRQConfirmStatus { get; set; }
        public string TCRQConfirmBy { get; set; }
        public Nullable<System.DateTime> TCRQConfirmDate { get; set; }
        public Nullable<short> TCRQApproveStatus { get; set; }
        public string TCRQApproveBy { get; set; }
        public Nullable<System.DateTime> TCRQApproveDate { get; set; }
        public string TCRQApproveNote { get; set; }
        public Nullable<short> TCRQRevision { get; set; }
        public Nullable<short> TCRQCancelStatus { get; set; }
        public string TCRQCancelNo { get; set; }
        public string TCRQCancelBy { get; set; }
        public Nullable<System.DateTime> TCRQCancelDate { get; set; }
        public string TCRQCancelNote { get; set; }
        public Nullable<short> TCRQFlag1 { get; set; }
        public Nullable<short> TCRQFlag2 { get; set; }
        public Nullable<System.DateTime> TCRQFlag3 { get; set; }
        /// <summary>
        /// TCRQTEmpCode comes after the flag trio instead of before it, so code that copies fields
        /// in declared order must not stop at TCRQFlag3.
        /// </summary>
        public string TCRQTEmpCode { get; set; }
    
        /// <summary>
        /// Lines of this record, virtual so a derived type can override the accessor.
        /// </summary>
        public virtual ICollection<VS4TCashRequestMB> VS4TCashRequestMB { get; set; }
        /// <summary>
        /// Has no constructor default, so it is null until assigned. TCRQTPrjCode is a separate
        /// string, and nothing here keeps the two in step.
        /// </summary>
        public virtual VS4TProject VS4TProject { get; set; }
    }
}
