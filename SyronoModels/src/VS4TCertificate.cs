/*
 * Holds a header record whose VS4TCertificateSub lines are seeded as an empty HashSet in the
 * constructor. Each VS4TCertificateSub names the header in TCeMTCerNo and points back through its
 * VS4TCertificate property. Besides the number, dates, reference, customer name, condition and
 * note, it has the same create, edit, confirm, approve and cancel groups as the other headers
 * here. Each group pairs a who string with a nullable date.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TCertificate
    {
        public VS4TCertificate()
        {
            // Empty rather than null, so lines can be added straight after construction.
            this.VS4TCertificateSub = new HashSet<VS4TCertificateSub>();
        }
    
        public string TCerNo { get; set; }
        public Nullable<System.DateTime> TCerDate { get; set; }
        public string TCerRefNo { get; set; }
        public Nullable<System.DateTime> TCerRefDate { get; set; }
        public string TCerTARNCode { get; set; }
        public string TCerTBraCode { get; set; }
        public string TCerCustomerName { get; set; }
        public Nullable<short> TCerCondition { get; set; }
        public string TCerNote { get; set; }
        public string TCerCreateCode { get; set; }
        public string TCerCreateBy { get; set; }
        public Nullable<System.DateTime> TCerCreateDate { get; set; }
        public string TCerEditCode { get; set; }
        public Nullable<System.DateTime> TCerEditDate { get; set; }
        public string TCerEditBy { get; set; }
        public Nullable<short> TCerConfirmStatus { get; set; }
        public string TCerConfirmBy { get; set; }
        public Nullable<System.DateTime> TCerConfirmDate { get; set; }
        public Nullable<short> TCerApproveStatus { get; set; }
        public string TCerApproveBy { get; set; }
        public Nullable<System.DateTime> TCerApproveDate { get; set; }
        public string TCerApproveNote { get; set; }
        public Nullable<short> TCerConfidential { get; set; }
        /// <summary>
        /// Cancelling is spread over the status, number, who, when and note fields. None is set
        /// from another, so a caller changing TCerCancelStatus must fill the rest itself.
        /// </summary>
        public Nullable<short> TCerCancelStatus { get; set; }
        public string TCerCancelNo { get; set; }
        public string TCerCancelBy { get; set; }
        public Nullable<System.DateTime> TCerCancelDate { get; set; }
        public string TCerCancelNote { get; set; }
        public Nullable<short> TCerFlag1 { get; set; }
        public Nullable<short> TCerFlag2 { get; set; }
        public Nullable<System.DateTime> TCerFlag3 { get; set; }
    
        public virtual ICollection<VS4TCertificateSub> VS4TCertificateSub { get; set; }
    }
}
