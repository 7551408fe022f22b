namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TProject (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TProject
    {
        public string TPrjCode { get; set; }
        public string TPrjDocCode { get; set; }
    }
}
