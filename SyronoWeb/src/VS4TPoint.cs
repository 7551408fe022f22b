/*
 * Maps one row of VS4TPoint. The code, name and note are strings, while the dates, status and
 * flags are nullable, so an empty column reads back as null rather than as zero or a minimum date.
 */
namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TPoint (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TPoint
    {
        public string TPntCode { get; set; }
        public string TPntTARNCode { get; set; }
        public string TPntName { get; set; }
        public Nullable<System.DateTime> TPntStartDate { get; set; }
        public Nullable<System.DateTime> TPntExpireDate { get; set; }
        public Nullable<short> TPntStatus { get; set; }
        public string TPntNote { get; set; }
        public Nullable<short> TPntFlag1 { get; set; }
        public Nullable<short> TPntFlag2 { get; set; }
        /// <summary>
        /// Flag3 holds a date and time, unlike Flag1 and Flag2, which are shorts.
        /// </summary>
        public Nullable<System.DateTime> TPntFlag3 { get; set; }
    }
}
