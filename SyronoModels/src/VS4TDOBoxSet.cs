/*
 * Holds one VS4TDOBoxSet record as plain settable properties with no logic; every member is
 * nullable, so a new instance has no number, quantity or dates until a caller sets them.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDOBoxSet
    {
        public string TDBSNo { get; set; }
        /// <summary>
        /// TDBSQuantity is not checked here, so zero or negative values are kept as given.
        /// </summary>
        public Nullable<int> TDBSQuantity { get; set; }
        public string TDBSCustomerName { get; set; }
        public string TDBSDeliveryTo { get; set; }
        public string TDBSNote { get; set; }
        public Nullable<short> TDBSIsDO { get; set; }
        public Nullable<short> TDBSFlag1 { get; set; }
        public Nullable<short> TDBSFlag2 { get; set; }
        public Nullable<System.DateTime> TDBSFlag3 { get; set; }
        public Nullable<System.DateTime> TDBSEditDate { get; set; }
        public string TDBSEditCode { get; set; }
        public string TDBSTPrjCode { get; set; }
        public string TDBSTBraCode { get; set; }
    }
}
