/*
 * Holds a header record as auto-properties, including string org codes, decimal tax figures, and
 * groups of by, code and date fields for create, edit, confirm, approve and cancel. It also has a
 * collection of VS4TPAMB lines, which the constructor starts as an empty HashSet. The totals are
 * stored values, not sums of the lines, so they stay correct only if the code writing them
 * recalculates them when lines change.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TPA
    {
        public VS4TPA()
        {
            // HashSet uses reference equality here, because VS4TPAMB does not override Equals. The
            // same instance added twice is kept once.
            this.VS4TPAMB = new HashSet<VS4TPAMB>();
        }
    
        public string TPADNo { get; set; }
        public string TPADTPABCode { get; set; }
        public Nullable<System.DateTime> TPADDate { get; set; }
        public string TPADSubject { get; set; }
        public string TPADRefNo { get; set; }
        public Nullable<System.DateTime> TPADRefDate { get; set; }
        public string TPADTPrjCode { get; set; }
        public string TPADTJobNo { get; set; }
        public Nullable<int> TPADTJbMLn { get; set; }
        public string TPADTSecCode { get; set; }
        public string TPADTDepCode { get; set; }
        public string TPADTDivCode { get; set; }
        public string TPADTBraCode { get; set; }
        /// <summary>
        /// Decimal tax base and VAT total are set independently. The class does not compute one
        /// from the other or from the lines.
        /// </summary>
        public Nullable<decimal> TPADTaxBase { get; set; }
        public Nullable<decimal> TPADVATTotal { get; set; }
        public string TPADDescription { get; set; }
        public string TPADCreateCode { get; set; }
        public string TPADCreateBy { get; set; }
        public Nullable<System.DateTime> TPADCreateDate { get; set; }
        public string TPADEditCode { get; set; }
        public string TPADEditBy { get; set; }
        public Nullable<System.DateTime> TPADEditDate { get; set; }
        /// <summary>
        /// Confirm, approve and cancel states are nullable shorts, each with its own by and date
        /// fields. Setting a status does not fill in those fields automatically.
        /// </summary>
        public Nullable<short> TPADConfirmStatus { get; set; }
        public string TPADConfirmBy { get; set; }
        public Nullable<System.DateTime> TPADConfirmDate { get; set; }
        public Nullable<short> TPADApproveStatus { get; set; }
        public string TPADApproveBy { get; set; }
        public Nullable<System.DateTime> TPADApproveDate { get; set; }
        public string TPADApproveNote { get; set; }
        public Nullable<short> TPADRevision { get; set; }
        public Nullable<short> TPADCancelStatus { get; set; }
        public string TPADCancelNo { get; set; }
        public string TPADCancelBy { get; set; }
        public Nullable<System.DateTime> TPADCancelDate { get; set; }
        public string TPADCancelNote { get; set; }
        public Nullable<short> TPADFlag1 { get; set; }
        public Nullable<short> TPADFlag2 { get; set; }
        public Nullable<System.DateTime> TPADFlag3 { get; set; }
    
        /// <summary>
        /// The public setter can replace the collection, including with null, which would undo what
        /// the constructor set up.
        /// </summary>
        public virtual ICollection<VS4TPAMB> VS4TPAMB { get; set; }
    }
}
