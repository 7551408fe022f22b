/*
 * Holds one flat record of get/set properties plus a virtual reference to a VS4TEmployee object.
 * The fields come as four parallel groups of the same shape, the first unsuffixed and the rest
 * suffixed 2, 3 and 4, followed by three flag fields. The class has no logic that links or checks
 * the groups.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmpParent
    {
        public string TEpPTEmpCode { get; set; }
        /// <summary>
        /// TEpPLn is a non-nullable int and defaults to 0 on a new instance, while TEpPTEmpCode
        /// defaults to null.
        /// </summary>
        public int TEpPLn { get; set; }
        public string TEpPName { get; set; }
        public Nullable<System.DateTime> TEpPBirthDay { get; set; }
        public Nullable<System.DateTime> TEpPDeadDay { get; set; }
        public string TEpPIDno { get; set; }
        public string TEpPTaxNo { get; set; }
        /// <summary>
        /// These indicator fields are short?, not bool?, so any value from -32768 to 32767 can be
        /// stored, and nothing in the class restricts them.
        /// </summary>
        public Nullable<short> TEpPHasIncome { get; set; }
        public Nullable<short> TEpPIsDead { get; set; }
        public Nullable<short> TEpPHasSeniorCard { get; set; }
        public Nullable<short> TEpPTakecare { get; set; }
        public string TEpPTel { get; set; }
        public string TEpPName2 { get; set; }
        public Nullable<System.DateTime> TEpPBirthDay2 { get; set; }
        public Nullable<System.DateTime> TEpPDeadDay2 { get; set; }
        public string TEpPIDno2 { get; set; }
        public string TEpPTaxNo2 { get; set; }
        public Nullable<short> TEpPHasIncome2 { get; set; }
        public Nullable<short> TEpPIsDead2 { get; set; }
        public Nullable<short> TEpPHasSeniorCard2 { get; set; }
        public Nullable<short> TEpPTakecare2 { get; set; }
        public string TEpPTel2 { get; set; }
        public string TEpPName3 { get; set; }
        public Nullable<System.DateTime> TEpPBirthDay3 { get; set; }
        public Nullable<System.DateTime> TEpPDeadDay3 { get; set; }
        public string TEpPIDno3 { get; set; }
        public string TEpPTaxNo3 { get; set; }
        public Nullable<short> TEpPHasIncome3 { get; set; }
        public Nullable<short> TEpPIsDead3 { get; set; }
        public Nullable<short> TEpPHasSeniorCard3 { get; set; }
        public Nullable<short> TEpPTakecare3 { get; set; }
        public string TEpPTel3 { get; set; }
        public string TEpPName4 { get; set; }
        public Nullable<System.DateTime> TEpPBirthDay4 { get; set; }
        public Nullable<System.DateTime> TEpPDeadDay4 { get; set; }
        public string TEpPIDno4 { get; set; }
        public string TEpPTaxNo4 { get; set; }
        public Nullable<short> TEpPHasIncome4 { get; set; }
        public Nullable<short> TEpPIsDead4 { get; set; }
        public Nullable<short> TEpPHasSeniorCard4 { get; set; }
        public Nullable<short> TEpPTakecare4 { get; set; }
        public string TEpPTel4 { get; set; }
        public Nullable<short> TEpPFlag1 { get; set; }
        public Nullable<short> TEpPFlag2 { get; set; }
        public Nullable<System.DateTime> TEpPFlag3 { get; set; }
    
        /// <summary>
        /// Virtual, so a derived class can override it. The auto-implemented setter does not update
        /// TEpPTEmpCode, so the two can differ unless the caller keeps them in step.
        /// </summary>
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
