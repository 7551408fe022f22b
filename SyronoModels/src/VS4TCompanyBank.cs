/*
 * Models one company bank book: account details, credit limit, balances and account codes. It
 * carries a reference to a VS4TBank and eight collections of payment, deposit, transfer and
 * treasury records linked to it. The constructor fills all eight collections with empty HashSets.
 * Money figures use decimal, so adding 0.10 and 0.20 gives exactly 0.30, which double does not
 * guarantee.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TCompanyBank
    {
        public VS4TCompanyBank()
        {
            this.VS4TAPInvoicePay = new HashSet<VS4TAPInvoicePay>();
            this.VS4TAPVoucherPay = new HashSet<VS4TAPVoucherPay>();
            this.VS4TARInvoicePay = new HashSet<VS4TARInvoicePay>();
            this.VS4TARVoucherPay = new HashSet<VS4TARVoucherPay>();
            this.VS4TBankCreditCard = new HashSet<VS4TBankCreditCard>();
            this.VS4TCashDepositMB = new HashSet<VS4TCashDepositMB>();
            this.VS4TPOSTransferMB = new HashSet<VS4TPOSTransferMB>();
            this.VS4TTeasuryTransMB = new HashSet<VS4TTeasuryTransMB>();
        }

        public string TCBBNo { get; set; }
        public string TCBBName { get; set; }
        public string TCBBName2 { get; set; }
        public string TCBBTBraCode { get; set; }
        public string TCBBTBnkCode { get; set; }
        public Nullable<short> TCBBAccountType { get; set; }
        public string TCBBAccountName { get; set; }
        public string TCBBAccountNo { get; set; }
        public string TCBBAccountBranch { get; set; }
        public Nullable<decimal> TCBBCreditLimit { get; set; }
        public Nullable<decimal> TCBBCashBalance { get; set; }
        public string TCBBTACCCode { get; set; }
        public string TCBBParentBook { get; set; }
        /// <summary>
        /// TCBBBalance and TCBBBalanceDate are separate nullable fields, and nothing here sets them
        /// together, so one can be null while the other holds a value.
        /// </summary>
        public Nullable<decimal> TCBBBalance { get; set; }
        public Nullable<System.DateTime> TCBBBalanceDate { get; set; }
        public string TCBBSwift { get; set; }
        public Nullable<short> TCBBFlag1 { get; set; }
        public Nullable<short> TCBBFlag2 { get; set; }
        public Nullable<System.DateTime> TCBBFlag3 { get; set; }
        public string TCBBTAPNCode { get; set; }
        public string TCBBODTACCCode { get; set; }
        public virtual ICollection<VS4TAPInvoicePay> VS4TAPInvoicePay { get; set; }
        public virtual ICollection<VS4TAPVoucherPay> VS4TAPVoucherPay { get; set; }
        public virtual ICollection<VS4TARInvoicePay> VS4TARInvoicePay { get; set; }
        public virtual ICollection<VS4TARVoucherPay> VS4TARVoucherPay { get; set; }
        /// <summary>
        /// Unlike the collections, this reference is not set in the constructor, so it is null on a
        /// new object. It is also not kept in step with the TCBBTBnkCode string.
        /// </summary>
        public virtual VS4TBank VS4TBank { get; set; }
        public virtual ICollection<VS4TBankCreditCard> VS4TBankCreditCard { get; set; }
        public virtual ICollection<VS4TCashDepositMB> VS4TCashDepositMB { get; set; }
        public virtual ICollection<VS4TPOSTransferMB> VS4TPOSTransferMB { get; set; }
        public virtual ICollection<VS4TTeasuryTransMB> VS4TTeasuryTransMB { get; set; }
    }
}
