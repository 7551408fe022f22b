namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the view VS4VPointTransSum (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4VPointTransSum
    {
        public string TPTrTARNCode { get; set; }
        public short TPTrType { get; set; }
        public Nullable<int> TotalLine { get; set; }
        public Nullable<double> TotalPoint { get; set; }
    }
}
