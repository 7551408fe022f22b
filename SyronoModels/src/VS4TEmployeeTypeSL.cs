/*
 * Holds one flat record of get/set properties with a virtual reference to a VS4TEmployeeType.
 * Setting that reference does not change TGSlTEmTCode, which is a separate auto-property.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmployeeTypeSL
    {
        public string TGSlTEmTCode { get; set; }
        public string TGSlTAmyCode { get; set; }
        public Nullable<System.DateTime> TGSlRecordDate { get; set; }
        public Nullable<System.DateTime> TGSlStartDate { get; set; }
        public Nullable<System.DateTime> TGSlEndDate { get; set; }
        public Nullable<decimal> TGSlAmount { get; set; }
        public Nullable<decimal> TGSlAmount2 { get; set; }
        public string TGSlDescription { get; set; }
        public Nullable<short> TGSlFlag1 { get; set; }
        public Nullable<short> TGSlFlag2 { get; set; }
        public Nullable<System.DateTime> TGSlFlag3 { get; set; }
        /// <summary>
        /// TGSlQuantity is double? while TGSlAmount is decimal?, so a product of the two needs an
        /// explicit cast.
        /// </summary>
        public Nullable<double> TGSlQuantity { get; set; }
    
        public virtual VS4TEmployeeType VS4TEmployeeType { get; set; }
    }
}
