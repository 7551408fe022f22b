/*
 * Carries one header record with dates, mode and status codes, audit names, and the set of
 * VS4TComSaleMB lines that hold a reference back to it. Every property is a plain auto-property
 * with no validation. Changing a status code therefore does not fill in its matching By or Date
 * fields; callers must keep those in step. The constructor only makes sure the line collection
 * exists.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TComSale
    {
        public VS4TComSale()
        {
            // The HashSet starts empty so callers can Add lines at once without a null check.
            // VS4TComSaleMB does not override equality, so two separate line objects with the same
            // TCsBLn are both kept.
            this.VS4TComSaleMB = new HashSet<VS4TComSaleMB>();
        }

        public string TCosNo { get; set; }
        public Nullable<System.DateTime> TCosDate { get; set; }
        public Nullable<short> TCosType { get; set; }
        public Nullable<System.DateTime> TCosStartDate { get; set; }
        public Nullable<System.DateTime> TCosEndDate { get; set; }
        public Nullable<short> TCosEmpMode { get; set; }
        public Nullable<short> TCosProductMode { get; set; }
        public string TCosRefNo { get; set; }
        public string TCosDescription { get; set; }
        public string TCosCreateCode { get; set; }
        public string TCosCreateBy { get; set; }
        public Nullable<System.DateTime> TCosCreateDate { get; set; }
        public string TCosEditCode { get; set; }
        public string TCosEditBy { get; set; }
        public Nullable<System.DateTime> TCosEditDate { get; set; }
        public Nullable<short> TCosConfirmStatus { get; set; }
        public string TCosConfirmBy { get; set; }
        public Nullable<System.DateTime> TCosConfirmDate { get; set; }
        public Nullable<short> TCosApproveStatus { get; set; }
        public string TCosApproveBy { get; set; }
        public Nullable<System.DateTime> TCosApproveDate { get; set; }
        public string TCosApproveNote { get; set; }
        public Nullable<short> TCosRevision { get; set; }
        public Nullable<short> TCosCancelStatus { get; set; }
        public string TCosCancelNo { get; set; }
        public string TCosCancelBy { get; set; }
        public Nullable<System.DateTime> TCosCancelDate { get; set; }
        public string TCosCancelNote { get; set; }
        public Nullable<short> TCosFlag1 { get; set; }
        public Nullable<short> TCosFlag2 { get; set; }
        public Nullable<System.DateTime> TCosFlag3 { get; set; }
        /// <summary>
        /// The setter accepts any collection, including null, and replaces the one created in the
        /// constructor.
        /// </summary>
        public virtual ICollection<VS4TComSaleMB> VS4TComSaleMB { get; set; }
    }
}
