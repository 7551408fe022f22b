/*
 * Entity class for one VS4TDocumentStatus row, with the VS4TQuotation entities that refer to it.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
    public class VS4TDocumentStatus
    {
        public VS4TDocumentStatus()
        {
            // Starts empty so quotations can be added without a null check.
            this.VS4TQuotation = new HashSet<VS4TQuotation>();
        }
    
        public string TDStCode { get; set; }
        public string TDStName { get; set; }
        public string TDStName2 { get; set; }
        public string TDStDocCode { get; set; }
        public Nullable<short> TDStSort { get; set; }
        public Nullable<short> TDStFlag1 { get; set; }
        public Nullable<short> TDStFlag2 { get; set; }
        /// <summary>
        /// TDStFlag3 is a nullable DateTime, while the other flags are shorts.
        /// </summary>
        public Nullable<System.DateTime> TDStFlag3 { get; set; }
    
        public virtual ICollection<VS4TQuotation> VS4TQuotation { get; set; }
    }
}
