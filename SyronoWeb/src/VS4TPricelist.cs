/*
 * Holds one price list header as a plain data object whose state lives entirely in settable
 * properties, together with the lines that belong to it in VS4TPricelistMB. The header and each
 * line point at each other through navigation properties, but nothing here keeps the two sides or
 * the code fields in step.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
    public class VS4TPricelist
    {
        /// <summary>
        /// Starts the line collection empty rather than null, so callers can add lines at once;
        /// since VS4TPricelistMB overrides neither Equals nor GetHashCode, the HashSet compares by
        /// reference and two separate line objects with the same number and line are both kept.
        /// </summary>
        public VS4TPricelist()
        {
            this.VS4TPricelistMB = new HashSet<VS4TPricelistMB>();
        }
    
        public string TPPLNo { get; set; }
        public Nullable<System.DateTime> TPPLDate { get; set; }
        public string TPPLRefNo { get; set; }
        public string TPPLDescription { get; set; }
        public string TPPLCreateCode { get; set; }
        public string TPPLCreateBy { get; set; }
        public Nullable<System.DateTime> TPPLCreateDate { get; set; }
        public Nullable<System.DateTime> TPPLEditDate { get; set; }
        public string TPPLEditCode { get; set; }
        public string TPPLEditBy { get; set; }
        public Nullable<short> TPPLConfirmStatus { get; set; }
        public string TPPLConfirmBy { get; set; }
        public Nullable<System.DateTime> TPPLConfirmDate { get; set; }
        public Nullable<short> TPPLApproveStatus { get; set; }
        public string TPPLApproveBy { get; set; }
        public Nullable<System.DateTime> TPPLApproveDate { get; set; }
        public string TPPLApproveNote { get; set; }
        public Nullable<short> TPPLRevision { get; set; }
        public Nullable<short> TPPLCancelStatus { get; set; }
        public string TPPLCancelBy { get; set; }
        public string TPPLCancelNo { get; set; }
        public Nullable<System.DateTime> TPPLCancelDate { get; set; }
        public string TPPLCancelNote { get; set; }
        public Nullable<short> TPPLFlag1 { get; set; }
        public Nullable<short> TPPLFlag2 { get; set; }
        public Nullable<System.DateTime> TPPLFlag3 { get; set; }
        public Nullable<System.DateTime> TPPLActiveDate { get; set; }
        public string TPPLTBraCode { get; set; }
        public string TPPLTPrjCode { get; set; }
    
        public virtual ICollection<VS4TPricelistMB> VS4TPricelistMB { get; set; }

    }

}
