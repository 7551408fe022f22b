/*
 * Holds one VS4TARInvoicePay record, the element type of VS4TARInvoice's VS4TARInvoicePay
 * collection, with further references to VS4TCompanyBank and VS4TPaymentType objects. Every value
 * is nullable except the int TIPyLn. The amount fields are stored independently, so nothing here
 * derives TIPyNetAmount from TIPyAmount, TIPyDiscount or TIPyFee.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARInvoicePay
    {
        public string TIPyTIvoNo { get; set; }
        /// <summary>
        /// TIPyLn is a non-nullable int, so it reads 0 when never set.
        /// </summary>
        public int TIPyLn { get; set; }
        public Nullable<short> TIPyIsChange { get; set; }
        public string TIPyReceiveType { get; set; }
        public string TIPyCurrency { get; set; }
        public string TIPyTBnkCode { get; set; }
        public Nullable<System.DateTime> TIPyTransferDate { get; set; }
        public Nullable<System.DateTime> TIPyCashDate { get; set; }
        public string TIPyDocNo { get; set; }
        public string TIPyBankBranch { get; set; }
        public Nullable<short> TIPyAccountType { get; set; }
        public string TIPyAccountName { get; set; }
        public string TIPyAccountNumber { get; set; }
        public string TIPyTBCDNo { get; set; }
        public string TIPyCardCode { get; set; }
        public string TIPyCardType { get; set; }
        public string TIPyCardName { get; set; }
        public string TIPyCardNo { get; set; }
        public string TIPyCardExpire { get; set; }
        /// <summary>
        /// TIPyExchangeRate is double and the amounts are decimal, so converting needs a cast. For
        /// example, 200.00m at a rate of 1.25 gives (decimal)1.25 * 200.00m = 250.0000m.
        /// </summary>
        public Nullable<double> TIPyExchangeRate { get; set; }
        public Nullable<decimal> TIPyAmount { get; set; }
        public Nullable<decimal> TIPyAmountInRate { get; set; }
        public Nullable<decimal> TIPyAdjustTotal { get; set; }
        public Nullable<decimal> TIPyDiscount { get; set; }
        public Nullable<decimal> TIPyFee { get; set; }
        public Nullable<short> TIPyFeeProvide { get; set; }
        public Nullable<decimal> TIPyNetAmount { get; set; }
        public string TIPyTCBBNo { get; set; }
        public string TIPyNote { get; set; }
        public Nullable<short> TIPyFlag1 { get; set; }
        public Nullable<short> TIPyFlag2 { get; set; }
        public Nullable<System.DateTime> TIPyFlag3 { get; set; }
        public Nullable<short> TIPyDocType { get; set; }
    
        public virtual VS4TARInvoice VS4TARInvoice { get; set; }
        /// <summary>
        /// The three references are virtual and start null, so each must be checked before reaching
        /// into the related object.
        /// </summary>
        public virtual VS4TCompanyBank VS4TCompanyBank { get; set; }
        public virtual VS4TPaymentType VS4TPaymentType { get; set; }
    }
}
