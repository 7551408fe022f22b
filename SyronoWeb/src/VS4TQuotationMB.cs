namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TQuotationMB (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TQuotationMB
    {
        public string TQuBTQuoNo { get; set; }
        public int TQuBLn { get; set; }
        public string TQuBTPOSCode { get; set; }
        public Nullable<System.DateTime> TQuBUseDate { get; set; }
        public Nullable<double> TQuBQuantity { get; set; }
        public Nullable<short> TQuBUnitCalc { get; set; }
        public Nullable<decimal> TQuBPrice { get; set; }
        public Nullable<double> TQuBIsPremium { get; set; }
    }
}
