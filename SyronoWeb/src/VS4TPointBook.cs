namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TPointBook (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TPointBook
    {
        public string TPBkCode { get; set; }
        public string TPBkName { get; set; }
        public string TPBkName2 { get; set; }
        public string TPBkDocCode { get; set; }
        public Nullable<short> TPBkFlag1 { get; set; }
        public Nullable<short> TPBkFlag2 { get; set; }
        public Nullable<System.DateTime> TPBkFlag3 { get; set; }
    }
}
