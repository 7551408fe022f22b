namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TQuotationBook (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TQuotationBook
    {
        public string TQBkCode { get; set; }
        public string TQBkName { get; set; }
        public string TQBkName2 { get; set; }
        public string TQBkDocCode { get; set; }
        public Nullable<short> TQBkFlag1 { get; set; }
        public Nullable<short> TQBkFlag2 { get; set; }
        public Nullable<System.DateTime> TQBkFlag3 { get; set; }
    }
}
