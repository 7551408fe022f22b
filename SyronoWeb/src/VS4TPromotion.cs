/*
 * Holds one promotion header as a plain data object: number, code, name, type, a first and last
 * date, and the confirm, approve and cancel status groups with who and when for each. Its lines
 * live in VS4TPromotionMB, which points back through its own VS4TPromotion property; the header
 * and line keep no other link in step.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TPromotion
    {
        /// <summary>
        /// The line set starts empty so lines can be added straight away; with no Equals override
        /// on VS4TPromotionMB, the HashSet keeps every distinct object, even two with the same
        /// number and line.
        /// </summary>
        public VS4TPromotion()
        {
            this.VS4TPromotionMB = new HashSet<VS4TPromotionMB>();
        }
    
        public string TProNo { get; set; }
        public string TProCode { get; set; }
        public string TProName { get; set; }
        public Nullable<short> TProType { get; set; }
        public Nullable<System.DateTime> TProDate { get; set; }
        public string TProRefNo { get; set; }
        /// <summary>
        /// TProFirstDate and TProLastDate are both nullable and are not checked against each other
        /// here.
        /// </summary>
        public Nullable<System.DateTime> TProFirstDate { get; set; }
        public Nullable<System.DateTime> TProLastDate { get; set; }
        public string TProDescription { get; set; }
        public string TProCreateCode { get; set; }
        public string TProCreateBy { get; set; }
        public Nullable<System.DateTime> TProCreateDate { get; set; }
        public Nullable<System.DateTime> TProEditDate { get; set; }
        public string TProEditCode { get; set; }
        public string TProEditBy { get; set; }
        public Nullable<short> TProConfirmStatus { get; set; }
        public string TProConfirmBy { get; set; }
        public Nullable<System.DateTime> TProConfirmDate { get; set; }
        public Nullable<short> TProApproveStatus { get; set; }
        public string TProApproveBy { get; set; }
        public Nullable<System.DateTime> TProApproveDate { get; set; }
        public string TProApproveNote { get; set; }
        public Nullable<short> TProRevision { get; set; }
        public Nullable<short> TProCancelStatus { get; set; }
        public string TProCancelBy { get; set; }
        public string TProCancelNo { get; set; }
        public Nullable<System.DateTime> TProCancelDate { get; set; }
        public string TProCancelNote { get; set; }
        public Nullable<short> TProFlag1 { get; set; }
        public Nullable<short> TProFlag2 { get; set; }
        public Nullable<System.DateTime> TProFlag3 { get; set; }
        public Nullable<System.DateTime> TProActiveDate { get; set; }
        public string TProTBraCode { get; set; }
        public string TProTPrjCode { get; set; }
    
        public virtual ICollection<VS4TPromotionMB> VS4TPromotionMB { get; set; }
    }
}
