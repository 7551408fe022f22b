/*
 * Holds one record with two string codes, their matching virtual references VS4TBank and
 * VS4TPayment, and rate, delay and skip settings. Nothing here ties TBCFTBnkCode to the VS4TBank
 * reference.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TBankCardFee
    {
        public string TBCFTBnkCode { get; set; }
        public string TBCFTPymCode { get; set; }
        public string TBCFCardBank { get; set; }
        public string TBCFName { get; set; }
        /// <summary>
        /// TBCFFeeRate is double?, so multiplying it by a decimal amount needs a cast, and a null
        /// rate makes the product null.
        /// </summary>
        public Nullable<double> TBCFFeeRate { get; set; }
        public Nullable<short> TBCFVATType { get; set; }
        public Nullable<short> TBCFTransferDelay { get; set; }
        public Nullable<short> TBCFSkipWeekEnd { get; set; }
        public Nullable<short> TBCFSkipHoliday { get; set; }
        public Nullable<short> TBCFFlag1 { get; set; }
        public Nullable<short> TBCFFlag2 { get; set; }
        public Nullable<System.DateTime> TBCFFlag3 { get; set; }
    
        public virtual VS4TBank VS4TBank { get; set; }
        public virtual VS4TPayment VS4TPayment { get; set; }
    }
}
