namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the view VS4VPointOnHandDT (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4VPointOnHandDT
    {
        public string TPTrTARNCode { get; set; }
        public string TPTrTPntCode { get; set; }
        public string TPTrNo { get; set; }
        public Nullable<System.DateTime> TPTrDate { get; set; }
        public Nullable<short> TPTrType { get; set; }
        public int TPTMLn { get; set; }
        public string TPTMTPOSCode { get; set; }
        public Nullable<double> TPTMPoint { get; set; }
        public Nullable<System.DateTime> TPTMExpireDate { get; set; }
    }
}
