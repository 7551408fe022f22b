/*
 * Holds one VS4TSystemUser record with the same value, text, decimal and lock fields as the other
 * system classes, but tied to a nullable user ID with no navigation property.
 */
namespace Syrono.Web
{
    using System;
    
    public partial class VS4TSystemUser
    {
        public int TSyUID { get; set; }
        /// <summary>
        /// Nullable, so a record may carry no user ID at all.
        /// </summary>
        public Nullable<int> TSyUUserID { get; set; }
        public string TSyUName { get; set; }
        public string TSyUName2 { get; set; }
        public Nullable<short> TSyUType { get; set; }
        public string TSyUText { get; set; }
        public Nullable<double> TSyUValue { get; set; }
        public Nullable<short> TSyUDecimal { get; set; }
        public Nullable<short> TSyULock { get; set; }
        public Nullable<short> TSyUFlag1 { get; set; }
        public Nullable<short> TSyUFlag2 { get; set; }
        public Nullable<System.DateTime> TSyUFlag3 { get; set; }
    }
}
