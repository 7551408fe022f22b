/*
 * Holds one wide flat record of get/set properties with a virtual reference to a VS4TEmployee, and
 * no behaviour of its own. Beyond the identity fields it carries many double? figures, bank and
 * payment strings, and a block of create, edit, confirm, approve and cancel fields shaped like
 * those in VS4TEmpOT. No property is computed from another, so each value, including those named
 * Total, is only what was last assigned.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmpSlipDoc
    {
        public string TEpsNo { get; set; }
        /// <summary>
        /// TEpsCheckGroup is a non-nullable int, so it reads 0 on a new instance rather than null.
        /// </summary>
        public int TEpsCheckGroup { get; set; }
        public Nullable<System.DateTime> TEpsDate { get; set; }
        public string TEpsRefNo { get; set; }
        public string TEpsTEmpCode { get; set; }
        public Nullable<short> TEpsIsAdmin { get; set; }
        public string TEpsEmployeeCode { get; set; }
        public string TEpsEmployeeName { get; set; }
        public string TEpsEmployeeType { get; set; }
        public Nullable<short> TEpsBalanceFlag { get; set; }
        public string TEpsTSAPTEmTCode { get; set; }
        /// <summary>
        /// TEpsTSaPDate is the only non-nullable DateTime here. When unset it holds
        /// DateTime.MinValue, not null, so a check for "not set" must compare against that value.
        /// </summary>
        public System.DateTime TEpsTSaPDate { get; set; }
        public string TEpsSalaryPeriod { get; set; }
        public string TEpsDivision { get; set; }
        public string TEpsDepartment { get; set; }
        public string TEpsSection { get; set; }
        public string TEpsPosition { get; set; }
        public Nullable<System.DateTime> TEpsStartDate { get; set; }
        public Nullable<System.DateTime> TEpsEndDate { get; set; }
        public Nullable<System.DateTime> TEpsOTStartDate { get; set; }
        public Nullable<System.DateTime> TEpsOTEndDate { get; set; }
        public Nullable<double> TEpsTotalWorkDay { get; set; }
        public Nullable<double> TEpsTotalLeaveHDay { get; set; }
        /// <summary>
        /// These figures are double?, while TEpsBankFee is decimal?. C# has no implicit conversion
        /// between double and decimal, so mixing them in one expression needs an explicit cast.
        /// </summary>
        public Nullable<double> TEpsTotalDebit { get; set; }
        public Nullable<double> TEpsTotalCredit { get; set; }
        public Nullable<double> TEpsTotalSave { get; set; }
        public Nullable<double> TEpsNetTotal { get; set; }
        public Nullable<double> TEpsSalaryBase { get; set; }
        public Nullable<double> TEpsSalaryQuantity { get; set; }
        public Nullable<double> TEpsSalaryCalc { get; set; }
        /// <summary>
        /// TEpsOTList is a plain string, and this class does not parse or check any structure
        /// inside it.
        /// </summary>
        public string TEpsOTList { get; set; }
        public Nullable<double> TEpsPTAXBase { get; set; }
        public Nullable<double> TEpsPTAXBaseAmass { get; set; }
        public Nullable<double> TEpsPTAX { get; set; }
        public Nullable<double> TEpsPTAXOffice { get; set; }
        public Nullable<double> TEpsPTAXAmass { get; set; }
        public Nullable<double> TEpsSTAXBase { get; set; }
        public Nullable<double> TEpsSTAX { get; set; }
        public Nullable<double> TEpsSTAXOffice { get; set; }
        public Nullable<double> TEpsSTAXAmass { get; set; }
        public Nullable<double> TEpsSFUNDBase { get; set; }
        public Nullable<double> TEpsSFUND { get; set; }
        public Nullable<double> TEpsSFUNDOffice { get; set; }
        public Nullable<double> TEpsSFUNDAmass { get; set; }
        public Nullable<double> TEpsFUNDBase { get; set; }
        public Nullable<double> TEpsFUND { get; set; }
        public Nullable<double> TEpsFUNDOffice { get; set; }
        public Nullable<double> TEpsFUNDAmass { get; set; }
        public Nullable<double> TEpsFINT { get; set; }
        public Nullable<double> TEpsFINTOffice { get; set; }
        public Nullable<double> TEpsFINTAmass { get; set; }
        public Nullable<double> TEpsFINTAmassOff { get; set; }
        public Nullable<double> TEpsAmassRevenue { get; set; }
        public Nullable<double> TEpsAmassExpense { get; set; }
        public Nullable<short> TEpsPaymentType { get; set; }
        public string TEpsPaymentName { get; set; }
        public string TEpsTBnkCode { get; set; }
        public string TEpsTBBrCode { get; set; }
        public string TEpsBankName { get; set; }
        public string TEpsBankBranch { get; set; }
        public string TEpsBankAccType { get; set; }
        public string TEpsBankAccName { get; set; }
        public string TEpsBankAccNo { get; set; }
        public Nullable<System.DateTime> TEpsDateBank { get; set; }
        public string TEpsDescription { get; set; }
        public string TEpsCreateCode { get; set; }
        public string TEpsCreateBy { get; set; }
        public Nullable<System.DateTime> TEpsCreateDate { get; set; }
        public string TEpsEditCode { get; set; }
        public string TEpsEditBy { get; set; }
        public Nullable<System.DateTime> TEpsEditDate { get; set; }
        /// <summary>
        /// Status fields are short?; null compares unequal to every number, so TEpsApproveStatus ==
        /// 0 is false when nothing has been set.
        /// </summary>
        public Nullable<short> TEpsConfirmStatus { get; set; }
        public string TEpsConfirmBy { get; set; }
        public Nullable<System.DateTime> TEpsConfirmDate { get; set; }
        public Nullable<short> TEpsApproveStatus { get; set; }
        public string TEpsApproveBy { get; set; }
        public Nullable<System.DateTime> TEpsApproveDate { get; set; }
        public string TEpsApproveNote { get; set; }
        public Nullable<short> TEpsRevision { get; set; }
        public Nullable<short> TEpsCancelStatus { get; set; }
        public string TEpsCancelNo { get; set; }
        public string TEpsCancelBy { get; set; }
        public Nullable<System.DateTime> TEpsCancelDate { get; set; }
        public string TEpsCancelNote { get; set; }
        public Nullable<short> TEpsFlag1 { get; set; }
        public Nullable<short> TEpsFlag2 { get; set; }
        public Nullable<System.DateTime> TEpsFlag3 { get; set; }
        /// <summary>
        /// TEPSTSAPPeriodNo differs in case from the other TEps names, and C# member names are
        /// case-sensitive, so it must be referred to exactly as written.
        /// </summary>
        public Nullable<int> TEPSTSAPPeriodNo { get; set; }
        public Nullable<decimal> TEpsBankFee { get; set; }
        public string TEpsTBraCode { get; set; }
    
        /// <summary>
        /// Virtual, so a derived class can override it. Setting it does not change TEpsTEmpCode,
        /// TEpsEmployeeCode or TEpsEmployeeName, which are independent auto-properties.
        /// </summary>
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
