/*
 * Holds one record's settings as plain auto-properties plus seven collections of related objects.
 * The constructor sets each collection to an empty HashSet, so a new instance can receive Add
 * calls without null checks. VS4TBankCardFee and VS4TBankCheque each carry a VS4TBank reference,
 * which makes those two collections the many side of a one-to-many link. Nothing in these classes
 * sets that reference when an item is added here.
 */
namespace Syrono.Models
{
    using System;
    using System.Collections.Generic;

    public partial class VS4TBank
    {
        public VS4TBank()
        {
            this.VS4TAPBank = new HashSet<VS4TAPBank>();
            this.VS4TBankCardFee = new HashSet<VS4TBankCardFee>();
            this.VS4TBankCheque = new HashSet<VS4TBankCheque>();
            this.VS4TBankSlip = new HashSet<VS4TBankSlip>();
            this.VS4TCompanyBank = new HashSet<VS4TCompanyBank>();
            this.VS4TEmployeeBank = new HashSet<VS4TEmployeeBank>();
            this.VS4TExchangeRate = new HashSet<VS4TExchangeRate>();
        }

        public string TBnkCode { get; set; }
        public string TBnkName { get; set; }
        public string TBnkName2 { get; set; }
        public string TBnkHotChar { get; set; }
        /// <summary>
        /// TBnkVirtual is a short? rather than a bool?, so code testing it must compare with a
        /// number and decide how to treat null.
        /// </summary>
        public Nullable<short> TBnkVirtual { get; set; }
        public string TBnkUploadCode { get; set; }
        public string TBnkUploadCustom1 { get; set; }
        public string TBnkUploadCustom2 { get; set; }
        public string TBnkUploadCustom3 { get; set; }
        public string TBnkPatternFile { get; set; }
        public string TBnkPayrollFile { get; set; }
        public string TBnkLogoFile { get; set; }
        public string TBnkWebsite { get; set; }
        public Nullable<short> TBnkFlag1 { get; set; }
        public Nullable<short> TBnkFlag2 { get; set; }
        public Nullable<System.DateTime> TBnkFlag3 { get; set; }
        public string TBnkShortName { get; set; }
        /// <summary>
        /// TBnkTransferFee is decimal?, so summing it with a double amount needs an explicit cast,
        /// and the result is null when the fee is null.
        /// </summary>
        public Nullable<decimal> TBnkTransferFee { get; set; }

        public virtual ICollection<VS4TAPBank> VS4TAPBank { get; set; }
        public virtual ICollection<VS4TBankCardFee> VS4TBankCardFee { get; set; }
        public virtual ICollection<VS4TBankCheque> VS4TBankCheque { get; set; }
        public virtual ICollection<VS4TBankSlip> VS4TBankSlip { get; set; }
        public virtual ICollection<VS4TCompanyBank> VS4TCompanyBank { get; set; }
        public virtual ICollection<VS4TEmployeeBank> VS4TEmployeeBank { get; set; }
        public virtual ICollection<VS4TExchangeRate> VS4TExchangeRate { get; set; }
    }
}
