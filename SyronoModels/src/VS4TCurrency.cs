/*
 * Holds one currency: names, subunit names, description, a bank book code, and TCurLastRate and
 * TCurBOMRate. It also holds five collections of debt adjustments, exchange rates, payments and
 * treasury lines, all created empty in the constructor. The rates are nullable doubles, so an
 * unset rate reads as null rather than 0.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TCurrency
    {
        public VS4TCurrency()
        {
            this.VS4TAPDebtAdjust = new HashSet<VS4TAPDebtAdjust>();
            this.VS4TARDebtAdjust = new HashSet<VS4TARDebtAdjust>();
            this.VS4TExchangeRate = new HashSet<VS4TExchangeRate>();
            this.VS4TPayment = new HashSet<VS4TPayment>();
            this.VS4TTeasuryTransMB = new HashSet<VS4TTeasuryTransMB>();
        }

        public string TCurCode { get; set; }
        public string TCurName { get; set; }
        public string TCurName2 { get; set; }
        public string TCurSubName { get; set; }
        public string TCurSubName2 { get; set; }
        public string TCurDescription { get; set; }
        /// <summary>
        /// TCurTCBBNo is a plain string with no navigation to VS4TCompanyBank, so nothing here
        /// checks that the book exists.
        /// </summary>
        public string TCurTCBBNo { get; set; }
        public Nullable<short> TCurFlag1 { get; set; }
        public Nullable<short> TCurFlag2 { get; set; }
        public Nullable<System.DateTime> TCurFlag3 { get; set; }
        public Nullable<double> TCurLastRate { get; set; }
        public Nullable<double> TCurBOMRate { get; set; }
        public virtual ICollection<VS4TAPDebtAdjust> VS4TAPDebtAdjust { get; set; }
        public virtual ICollection<VS4TARDebtAdjust> VS4TARDebtAdjust { get; set; }
        public virtual ICollection<VS4TExchangeRate> VS4TExchangeRate { get; set; }
        public virtual ICollection<VS4TPayment> VS4TPayment { get; set; }
        public virtual ICollection<VS4TTeasuryTransMB> VS4TTeasuryTransMB { get; set; }
    }
}
