namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the view VS4VPointOnHand (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4VPointOnHand
    {
        public string TPTrTARNCode { get; set; }
        public Nullable<double> PointOnHand { get; set; }
    }
}
