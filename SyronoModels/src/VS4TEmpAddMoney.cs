/*
 * Holds one VS4TEmpAddMoney definition: names, account codes, rate and base settings, and many
 * short? switches. It also holds a VS4TEmpAddMoneyTY reference and four collections, which the
 * constructor starts empty. No member computes any amount; every setting is stored exactly as
 * given.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TEmpAddMoney
    {
        public VS4TEmpAddMoney()
        {
            // All four collections start as empty HashSets, so adding to any of them on a new
            // instance works without a null check. The VS4TEmpAddMoneyTY reference is not created
            // here and stays null.
            this.VS4TEmpIncomeMB = new HashSet<VS4TEmpIncomeMB>();
            this.VS4TEmpSalary = new HashSet<VS4TEmpSalary>();
            this.VS4TEmpSlipMB = new HashSet<VS4TEmpSlipMB>();
            this.VS4TWelfare = new HashSet<VS4TWelfare>();
        }

        public string TAmyCode { get; set; }
        public string TAmyTAMTAlias { get; set; }
        public string TAmyName { get; set; }
        public string TAmyName2 { get; set; }
        public string TAmyTEmpCode { get; set; }
        public string TAmyTaxName { get; set; }
        public string TAmyTAccCode { get; set; }
        public string TAmyTIDLAccCode { get; set; }
        public string TAmyShortName { get; set; }
        public string TAmyShortName2 { get; set; }
        public string TAmyAmassName { get; set; }
        public string TAmyAmassName2 { get; set; }
        public string TAmyAmassSName { get; set; }
        public string TAmyAmassSName2 { get; set; }
        /// <summary>
        /// Rates and percentages are float, which holds about seven significant digits, so a value
        /// like 0.1 is stored only approximately. Combining them with a decimal needs an explicit
        /// cast.
        /// </summary>
        public Nullable<float> TAmyRate { get; set; }
        public Nullable<int> TAmyRateType { get; set; }
        public Nullable<short> TAmyBaseSource { get; set; }
        public Nullable<int> TAmyBaseMode { get; set; }
        public string TAmyTUntCode { get; set; }
        /// <summary>
        /// The Check, Calc, Use and similar switches are short? rather than bool, so null or any
        /// value from -32768 to 32767 is accepted. Nothing here limits them to 0 and 1.
        /// </summary>
        public Nullable<short> TAmyCheckMoney { get; set; }
        public Nullable<short> TAmyCheckFix { get; set; }
        public Nullable<float> TAmyPercentGroup { get; set; }
        public Nullable<int> TAmyPayDay { get; set; }
        public Nullable<float> TAmyInterestRate { get; set; }
        public Nullable<short> TAmyInterestType { get; set; }
        public Nullable<short> TAmyBaseForPeriod { get; set; }
        public Nullable<short> TAmyCalcSalary { get; set; }
        public Nullable<short> TAmyCalcTax { get; set; }
        public Nullable<short> TAmyCalcSTAX { get; set; }
        /// <summary>
        /// TAmyAllowQuantity is a double while the rate fields are float; float converts to double
        /// implicitly, so mixing them yields a double.
        /// </summary>
        public Nullable<double> TAmyAllowQuantity { get; set; }
        public Nullable<short> TAmyUseAllow { get; set; }
        public Nullable<short> TAmyCutTip { get; set; }
        public Nullable<short> TAmyAverageTotal { get; set; }
        public string TAmyTPunCode { get; set; }
        public Nullable<short> TAmyAmassComp { get; set; }
        public Nullable<short> TAmyAmassEmp { get; set; }
        public Nullable<short> TAmyCondition { get; set; }
        public Nullable<int> TAmyExpenseType { get; set; }
        public Nullable<short> TAmyFixUnit { get; set; }
        public string TAmyDescription { get; set; }
        public Nullable<short> TAmyFlag1 { get; set; }
        public Nullable<short> TAmyFlag2 { get; set; }
        public Nullable<System.DateTime> TAmyFlag3 { get; set; }
        public Nullable<short> TAmyCalcSFUND { get; set; }
        /// <summary>
        /// TAmyTAMTAlias and this reference are separate, so setting one leaves the other
        /// unchanged.
        /// </summary>
        public virtual VS4TEmpAddMoneyTY VS4TEmpAddMoneyTY { get; set; }
        public virtual ICollection<VS4TEmpIncomeMB> VS4TEmpIncomeMB { get; set; }
        public virtual ICollection<VS4TEmpSalary> VS4TEmpSalary { get; set; }
        public virtual ICollection<VS4TEmpSlipMB> VS4TEmpSlipMB { get; set; }
        public virtual ICollection<VS4TWelfare> VS4TWelfare { get; set; }
    }
}
