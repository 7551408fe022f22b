/*
 * Holds a header record whose create, edit, confirm, approve and cancel fields each pair a value
 * with a By string and a Date. It also owns a collection of VS4TSwitchTimeMB objects. The
 * constructor seeds that collection with an empty HashSet, so new instances can add items at once.
 * Nothing here ties an item's own values to TSwTNo.
 */
namespace Syrono.Models
{
    using System;
    using System.Collections.Generic;
    
    public class VS4TSwitchTime
    {
        /// <summary>
        /// Starting from an empty HashSet means Add works on a new instance without a null check.
        /// Duplicates are judged by VS4TSwitchTimeMB's own equality, and Add returns false for an
        /// item already present.
        /// </summary>
        public VS4TSwitchTime()
        {
            this.VS4TSwitchTimeMB = new HashSet<VS4TSwitchTimeMB>();
        }
    
        public string TSwTNo { get; set; }
        public Nullable<System.DateTime> TSwTDate { get; set; }
        public string TSwTRefNo { get; set; }
        public Nullable<System.DateTime> TSwTRefDate { get; set; }
        public string TSwTTBraCode { get; set; }
        public string TSwTTDivCode { get; set; }
        public string TSwTTDepCode { get; set; }
        public string TSwTTSecCode { get; set; }
        public string TSwTDescription { get; set; }
        public string TSwTCreateCode { get; set; }
        public string TSwTCreateBy { get; set; }
        public Nullable<System.DateTime> TSwTCreateDate { get; set; }
        public Nullable<System.DateTime> TSwTEditDate { get; set; }
        public string TSwTEditCode { get; set; }
        public string TSwTEditBy { get; set; }
        /// <summary>
        /// Each stage keeps its status as a short? separate from its By and Date fields, and
        /// nothing here keeps them in step, so a status can be set while the date stays null.
        /// </summary>
        public Nullable<short> TSwTConfirmStatus { get; set; }
        public string TSwTConfirmBy { get; set; }
        public Nullable<System.DateTime> TSwTConfirmDate { get; set; }
        public Nullable<short> TSwTApproveStatus { get; set; }
        public string TSwTApproveBy { get; set; }
        public Nullable<System.DateTime> TSwTApproveDate { get; set; }
        public string TSwTApproveNote { get; set; }
        public Nullable<short> TSwTRevision { get; set; }
        public Nullable<short> TSwTCancelStatus { get; set; }
        public string TSwTCancelBy { get; set; }
        public string TSwTCancelNo { get; set; }
        public Nullable<System.DateTime> TSwTCancelDate { get; set; }
        public string TSwTCancelNote { get; set; }
        public Nullable<short> TSwTFlag1 { get; set; }
        public Nullable<short> TSwTFlag2 { get; set; }
        public Nullable<System.DateTime> TSwTFlag3 { get; set; }
    
        /// <summary>
        /// The setter accepts any ICollection, including null or a list that allows duplicates, and
        /// replaces the HashSet from the constructor; because the property is virtual, a subclass
        /// can override it.
        /// </summary>
        public virtual ICollection<VS4TSwitchTimeMB> VS4TSwitchTimeMB { get; set; }
    }
}
