/*
 * Holds a header record as auto-properties plus two navigation properties: one VS4TBranch
 * reference and a collection of VS4TMPRMB lines. The constructor fills the collection with an
 * empty HashSet, so a new instance can take lines right away without a null check. The branch
 * reference starts as null. The string code fields and the navigation properties are separate
 * members, and nothing here keeps them in agreement.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TMPR
    {
        public VS4TMPR()
        {
            // HashSet uses the default equality of VS4TMPRMB, which does not override Equals.
            // Adding the same instance twice keeps one copy, but two separate line objects with
            // identical TMPMLn values are both kept.
            this.VS4TMPRMB = new HashSet<VS4TMPRMB>();
        }
    
        public string TMPRNo { get; set; }
        public Nullable<System.DateTime> TMPRDate { get; set; }
        public string TMPRRefNo { get; set; }
        public Nullable<System.DateTime> TMPRRefDate { get; set; }
        public string TMPRJobCode { get; set; }
        public string TMPRTJobNo { get; set; }
        /// <summary>
        /// Nullable line reference. Null means no value, while 0 is a real stored value.
        /// </summary>
        public Nullable<int> TMPRTJbMLn { get; set; }
        public Nullable<int> TMPRTJPMLn { get; set; }
        public string TMPRTJPDNo { get; set; }
        public string TMPRTPrjCode { get; set; }
        public string TMPRTSecCode { get; set; }
        public string TMPRTDepCode { get; set; }
        public string TMPRTDivCode { get; set; }
        public string TMPRTBraCode { get; set; }
        public string TMPRDescription { get; set; }
        public string TMPRRequestCode { get; set; }
        public string TMPRRequestBy { get; set; }
        public string TMPRCreateCode { get; set; }
        public string TMPRCreateBy { get; set; }
        public Nullable<System.DateTime> TMPRCreateDate { get; set; }
        public string TMPREditCode { get; set; }
        public string TMPREditBy { get; set; }
        public Nullable<System.DateTime> TMPREditDate { get; set; }
        public Nullable<short> TMPRConfirmStatus { get; set; }
        public string TMPRConfirmBy { get; set; }
        public Nullable<System.DateTime> TMPRConfirmDate { get; set; }
        public Nullable<short> TMPRApproveStatus { get; set; }
        public string TMPRApproveBy { get; set; }
        public Nullable<System.DateTime> TMPRApproveDate { get; set; }
        public string TMPRApproveNote { get; set; }
        public Nullable<short> TMPRRevision { get; set; }
        public Nullable<short> TMPRReviseStatus { get; set; }
        public Nullable<short> TMPRCancelStatus { get; set; }
        public string TMPRCancelNo { get; set; }
        public string TMPRCancelBy { get; set; }
        public Nullable<System.DateTime> TMPRCancelDate { get; set; }
        public string TMPRCancelNote { get; set; }
        public Nullable<short> TMPRFlag1 { get; set; }
        public Nullable<short> TMPRFlag2 { get; set; }
        public Nullable<System.DateTime> TMPRFlag3 { get; set; }
    
        /// <summary>
        /// Virtual, so a derived type can override it. Setting this reference does not update
        /// TMPRTBraCode, and changing TMPRTBraCode does not update this reference.
        /// </summary>
        public virtual VS4TBranch VS4TBranch { get; set; }
        /// <summary>
        /// The public setter can replace the initial HashSet with any ICollection, including null.
        /// After that, code that adds lines without checking would fail.
        /// </summary>
        public virtual ICollection<VS4TMPRMB> VS4TMPRMB { get; set; }
    }
}
