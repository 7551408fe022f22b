/*
 * Holds one leave record as plain settable properties: header values, audit stamps, confirm,
 * approve and cancel stamps and three flag slots. It also holds a collection of VS4TEmpLeaveMB
 * lines and a single VS4TEmployee reference. No property here validates or derives another, so
 * codes, names and status values stay as the caller sets them.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TEmpLeave
    {
        public VS4TEmpLeave()
        {
            // Starting with an empty HashSet lets callers add lines at once without a null check.
            // VS4TEmpLeaveMB overrides no Equals, so the set compares by reference and keeps two
            // separate line objects even when their values are identical.
            this.VS4TEmpLeaveMB = new HashSet<VS4TEmpLeaveMB>();
        }

        public string TEpaNo { get; set; }
        public Nullable<System.DateTime> TEpaDate { get; set; }
        public string TEpaRefNo { get; set; }
        public string TEpaTBraCode { get; set; }
        public string TEpaTDivCode { get; set; }
        public string TEpaTDepCode { get; set; }
        public string TEpaTSecCode { get; set; }
        /// <summary>
        /// TEpaTEmpCode, TEpaEmployeeCode and TEpaEmployeeName are separate properties; nothing in
        /// this class fills one from another or from the VS4TEmployee reference.
        /// </summary>
        public string TEpaTEmpCode { get; set; }
        public string TEpaEmployeeCode { get; set; }
        public string TEpaEmployeeName { get; set; }
        public string TEpaDescription { get; set; }
        public string TEpaCreateCode { get; set; }
        public string TEpaCreateBy { get; set; }
        public Nullable<System.DateTime> TEpaCreateDate { get; set; }
        public string TEpaEditCode { get; set; }
        public string TEpaEditBy { get; set; }
        public Nullable<System.DateTime> TEpaEditDate { get; set; }
        /// <summary>
        /// The status fields are nullable shorts, so any code that tests them sees null and 0 as
        /// different values.
        /// </summary>
        public Nullable<short> TEpaConfirmStatus { get; set; }
        public string TEpaConfirmBy { get; set; }
        public Nullable<System.DateTime> TEpaConfirmDate { get; set; }
        public Nullable<short> TEpaApproveStatus { get; set; }
        public string TEpaApproveBy { get; set; }
        public Nullable<System.DateTime> TEpaApproveDate { get; set; }
        public string TEpaApproveNote { get; set; }
        public Nullable<short> TEpaRevision { get; set; }
        public Nullable<short> TEpaCancelStatus { get; set; }
        public string TEpaCancelNo { get; set; }
        public string TEpaCancelBy { get; set; }
        public Nullable<System.DateTime> TEpaCancelDate { get; set; }
        public string TEpaCancelNote { get; set; }
        public Nullable<short> TEpaFlag1 { get; set; }
        public Nullable<short> TEpaFlag2 { get; set; }
        public Nullable<System.DateTime> TEpaFlag3 { get; set; }
    
        public virtual ICollection<VS4TEmpLeaveMB> VS4TEmpLeaveMB { get; set; }
        public virtual VS4TEmployee VS4TEmployee { get; set; }
    }
}
