/*
 * Maps one row of VS4TPointTransMB. TPTMLn is the only value column that cannot be null.
 */
namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TPointTransMB (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TPointTransMB
    {
        public string TPTMTPTrNo { get; set; }
        /// <summary>
        /// A plain int, so a line built in code without setting it reads 0.
        /// </summary>
        public int TPTMLn { get; set; }
        public string TPTMTPOSCode { get; set; }
        public string TPTMDescription { get; set; }
        /// <summary>
        /// The amount is decimal, but the point value below is a double.
        /// </summary>
        public Nullable<decimal> TPTMAmount { get; set; }
        public Nullable<double> TPTMPoint { get; set; }
        public Nullable<System.DateTime> TPTMExpireDate { get; set; }
        public string TPTMRefNo { get; set; }
        public Nullable<int> TPTMRefLn { get; set; }
        public Nullable<short> TPTMFlag1 { get; set; }
        public Nullable<short> TPTMFlag2 { get; set; }
        public Nullable<System.DateTime> TPTMFlag3 { get; set; }
    }
}
