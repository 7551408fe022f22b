namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TPOS (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TPOS
    {
        public string TPOSCode { get; set; }
        public Nullable<decimal> TPOSPrice { get; set; }
    }
}
