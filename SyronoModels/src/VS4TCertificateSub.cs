/*
 * Holds one line under a VS4TCertificate: TCeMTCerNo and the non-nullable int TCeMLn, plus the
 * VS4TCertificate navigation property for the header object. Each line carries product fields, up
 * to three quantity and unit pairs, start and expiry dates, warranty fields, a refund flag and a
 * net price.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCertificateSub
    {
        public string TCeMTCerNo { get; set; }
        public int TCeMLn { get; set; }
        public string TCeMProductSerial { get; set; }
        public string TCeMProductCode { get; set; }
        public string TCeMProductName { get; set; }
        public string TCeMProductDesc { get; set; }
        public Nullable<double> TCeMQuantity { get; set; }
        public string TCeMUnit { get; set; }
        public Nullable<double> TCeMQuantity2 { get; set; }
        public string TCeMUnit2 { get; set; }
        public Nullable<double> TCeMQuantity3 { get; set; }
        public string TCeMUnit3 { get; set; }
        public Nullable<System.DateTime> TCeMStartDate { get; set; }
        /// <summary>
        /// Nothing here checks that TCeMExpireDate falls after TCeMStartDate.
        /// </summary>
        public Nullable<System.DateTime> TCeMExpireDate { get; set; }
        /// <summary>
        /// TCeMWarrantyText is typed as a nullable double, not text.
        /// </summary>
        public Nullable<double> TCeMWarrantyText { get; set; }
        public string TCeMWarrantyBy { get; set; }
        public Nullable<short> TCeMRefund { get; set; }
        public Nullable<decimal> TCeMNetPrice { get; set; }
        public Nullable<short> TCeMFlag1 { get; set; }
        public Nullable<short> TCeMFlag2 { get; set; }
        public Nullable<System.DateTime> TCeMFlag3 { get; set; }
    
        public virtual VS4TCertificate VS4TCertificate { get; set; }
    }
}
