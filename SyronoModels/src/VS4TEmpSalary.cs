/*
 * Holds one flat record of get/set properties with virtual references to a VS4TEmpAddMoney and a
 * VS4TEmployee. The auto-implemented setters do not tie those references to the string code
 * fields.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmpSalary
    {
        public string TSalTEmpCode { get; set; }
        public int TSalLn { get; set; }
        public string TSalTAmyCode { get; set; }
        public Nullable<System.DateTime> TSalRecordDate { get; set; }
        public Nullable<System.DateTime> TSalStartDate { get; set; }
        public Nullable<System.DateTime> TSalEndDate { get; set; }
        public Nullable<decimal> TSalAmount { get; set; }
        public Nullable<decimal> TSalAmount2 { get; set; }
        public string TSalDescription { get; set; }
        public Nullable<short> TSalFlag1 { get; set; }
        public Nullable<short> TSalFlag2 { get; set; }
        public Nullable<System.DateTime> TSalFlag3 { get; set; }
        /// <summary>
        /// TSalQuantity is double? while the amounts are decimal?, so multiplying them needs an
        /// explicit cast, as in (decimal?)TSalQuantity * TSalAmount.
        /// </summary>
        public Nullable<double> TSalQuantity { get; set; }
    
        public virtual VS4TEmpAddMoney VS4TEmpAddMoney { get; set; }
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
