/*
 * Carries one row of VS4TSODelivery as plain auto-properties with no logic of its own. Value-type
 * columns that may hold NULL are Nullable. The two int line numbers always hold a value, 0 on a
 * freshly made object, and the strings start as null.
 */
namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TSODelivery (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TSODelivery
    {
        public string TMDSTSOBTSODNo { get; set; }
        public int TMDSTSOBLn { get; set; }
        public int TMDSLn { get; set; }
        public string TMDSMapTPdtCode { get; set; }
        public string TMDSMapTUntCode { get; set; }
        /// <summary>
        /// Single-precision float, unlike the double quantities below, so arithmetic mixing the
        /// ratio with them widens to double.
        /// </summary>
        public Nullable<float> TMDSMapUnitRatio { get; set; }
        public string TMDSProductCode { get; set; }
        public string TMDSProductName { get; set; }
        public string TMDSUnitCode { get; set; }
        public Nullable<short> TMDSUnitCalc { get; set; }
        public Nullable<System.DateTime> TMDSDate { get; set; }
        public Nullable<System.DateTime> TMDSDateTime { get; set; }
        public Nullable<double> TMDSQuantity { get; set; }
        public Nullable<double> TMDSQuantityBase { get; set; }
        /// <summary>
        /// TMDSDeliveryBase and TMDSArrearBase are decimal while TMDSTotalDelivery and
        /// TMDSTotalArrear are double, so C# needs an explicit cast to combine them.
        /// </summary>
        public Nullable<decimal> TMDSDeliveryBase { get; set; }
        public Nullable<decimal> TMDSArrearBase { get; set; }
        public Nullable<double> TMDSTotalDelivery { get; set; }
        public Nullable<double> TMDSTotalArrear { get; set; }
        public Nullable<short> TMDSFlag1 { get; set; }
        public Nullable<System.DateTime> TMDSFlag3 { get; set; }
    }
}
