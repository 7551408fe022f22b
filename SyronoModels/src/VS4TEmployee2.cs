/*
 * Holds a second set of per-employee values, carrying an employee code TEm2TEmpCode and a line
 * number TEm2Ln alongside a VS4TEmployee reference. These cover tax and deduction counts and
 * amounts, last and before-period pay figures, document validity ranges, and skip and except
 * switches. They also cover former-name details, cost, loan and expense budgets with paid and
 * available amounts, and account numbers. There is no constructor logic, so nullable values start
 * null, TEm2Ln starts at 0, and nothing derives or validates one value from another.
 */
using System;

namespace Syrono.Models
{
    public class VS4TEmployee2
    {
        public string TEm2TEmpCode { get; set; }
        public int TEm2Ln { get; set; }
        public Nullable<short> TEm2BuddyCalcTAX { get; set; }
        public Nullable<short> TEm2TotalHandicap { get; set; }
        public Nullable<short> TEm2TotalParent { get; set; }
        public Nullable<short> TEm2TotalFMCalc { get; set; }
        public Nullable<short> TEm2ChildStudy { get; set; }
        public Nullable<short> TEm2ChildNotStudy { get; set; }
        /// <summary>
        /// Amounts are nullable decimals: null means no value was set and is not the same as 0, so
        /// any sum must decide how to treat null, for example with GetValueOrDefault().
        /// </summary>
        public Nullable<decimal> TEm2CutStudySup { get; set; }
        public Nullable<decimal> TEm2CutDonate { get; set; }
        public Nullable<decimal> TEm2ABC { get; set; }
        public Nullable<decimal> TEm2Teacher { get; set; }
        public Nullable<decimal> TEm2PayBackRaw { get; set; }
        public Nullable<short> TEm2CalcBuddy { get; set; }
        public Nullable<decimal> TEm2LastSalary { get; set; }
        public Nullable<decimal> TEm2LastWTax { get; set; }
        public Nullable<decimal> TEm2LastSTAX { get; set; }
        public Nullable<decimal> TEm2LastSFUND { get; set; }
        public Nullable<decimal> TEm2LastFund { get; set; }
        public Nullable<decimal> TEm2Insurance { get; set; }
        public Nullable<decimal> TEm2FundInvest { get; set; }
        public Nullable<decimal> TEm2LFundInvest { get; set; }
        public Nullable<decimal> TEm2FundInterest { get; set; }
        public Nullable<decimal> TEm2FixedAsset { get; set; }
        public Nullable<decimal> TEm2OldInsurance { get; set; }
        public Nullable<decimal> TEm2OldManIncome { get; set; }
        public Nullable<decimal> TEm2TotalReduce { get; set; }
        public string TEm2BOSGroupWork { get; set; }
        public string TEm2LastCompany { get; set; }
        /// <summary>
        /// The passport, work permit and citizen dates each form a From/To pair made of two
        /// independent optional dates. No check keeps From before To or requires both dates to be
        /// set.
        /// </summary>
        public Nullable<System.DateTime> TEm2PassportFrom { get; set; }
        public Nullable<System.DateTime> TEm2PassportTo { get; set; }
        public Nullable<System.DateTime> TEm2WorkPermitFrom { get; set; }
        public Nullable<System.DateTime> TEm2WorkPermitTo { get; set; }
        public Nullable<System.DateTime> TEm2CitizenFrom { get; set; }
        public Nullable<System.DateTime> TEm2CitizenTo { get; set; }
        /// <summary>
        /// The Skip and Except values are nullable shorts with no range checked here; callers
        /// decide which numbers count as on or off.
        /// </summary>
        public Nullable<short> TEm2SkipTax { get; set; }
        public Nullable<short> TEm2SkipSlip { get; set; }
        public Nullable<short> TEm2Condition { get; set; }
        public string TEm2ConditionText { get; set; }
        public string TEm2TRouCode { get; set; }
        public Nullable<short> TEm2PTAXMethod { get; set; }
        public Nullable<short> TEm2LastBonusAmass { get; set; }
        public Nullable<short> TEm2BonusAmass { get; set; }
        public Nullable<short> TEm2PayStamp { get; set; }
        public Nullable<short> TEm2Flag1 { get; set; }
        public Nullable<short> TEm2Flag2 { get; set; }
        public Nullable<System.DateTime> TEm2Flag3 { get; set; }
        public Nullable<short> TEm2PayStamp2 { get; set; }
        public Nullable<short> TEm2PayStamp3 { get; set; }
        public Nullable<short> TEm2SkipSSO { get; set; }
        public Nullable<decimal> TEm2BeforeSalary { get; set; }
        public Nullable<decimal> TEm2BeforeWtax { get; set; }
        public Nullable<short> TEm2ExceptTimeIn { get; set; }
        public Nullable<short> TEm2ExceptTimeOut { get; set; }
        public Nullable<short> TEm2ExceptOT { get; set; }
        public Nullable<short> TEm2ExceptTip { get; set; }
        public Nullable<short> TEm2ExceptOTin { get; set; }
        public Nullable<short> TEm2ExceptOTOut { get; set; }
        public Nullable<short> TEm2ExceptLunchIn { get; set; }
        public Nullable<short> TEm2ExceptLunchOut { get; set; }
        public Nullable<short> TEm2FullOTCheck { get; set; }
        public Nullable<short> TEm2DeductLoss { get; set; }
        public Nullable<short> TEm2DeductLeave { get; set; }
        public Nullable<short> TEm2DeductLate { get; set; }
        public Nullable<short> TEm2DeductEarly { get; set; }
        public string TEm2FormerTName { get; set; }
        public string TEm2FormerFName { get; set; }
        public string TEm2FormerMName { get; set; }
        public string TEm2FormerNational { get; set; }
        public string TEm2OtherCitizen { get; set; }
        public string TEm2LiveWith { get; set; }
        public Nullable<short> TEm2HasSSOBefore { get; set; }
        public string TEm2FormerLName { get; set; }
        /// <summary>
        /// Budget, paid and available amounts for cost, loan and expense are stored separately, and
        /// TEm2CostAvail is not computed from TEm2CostBudget and TEm2CostPay. For example, with a
        /// budget of 1000 and a pay of 300, the available value stays at whatever was last assigned
        /// rather than 700.
        /// </summary>
        public Nullable<decimal> TEm2CostBudget { get; set; }
        public Nullable<decimal> TEm2CostPay { get; set; }
        public Nullable<decimal> TEm2CostAvail { get; set; }
        public Nullable<decimal> TEm2LoanCredit { get; set; }
        public Nullable<decimal> TEm2Loan { get; set; }
        public Nullable<decimal> TEm2LoanAvail { get; set; }
        public Nullable<decimal> TEm2ExpenseBudget { get; set; }
        public Nullable<decimal> TEm2ExpensePay { get; set; }
        public Nullable<decimal> TEm2ExpenseAvail { get; set; }
        public Nullable<short> TEm2SkipFUND { get; set; }
        public Nullable<short> TEm2SkipSFUND { get; set; }
        public string TEm2ResignNote { get; set; }
        /// <summary>
        /// TEm2AccountNo and TEm2AccountNo2 are plain strings and are independent of the account
        /// numbers held in VS4TEmployeeBank rows.
        /// </summary>
        public string TEm2AccountNo { get; set; }
        public string TEm2AccountNo2 { get; set; }
        public Nullable<System.DateTime> TEm2StartComDate { get; set; }
    
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
