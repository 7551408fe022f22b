/*
 * Holds one record of codes, names, a type, an image string and a nullable double for total hours
 * as plain auto-properties.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMold
    {
        public string TMolCode { get; set; }
        public string TMolName { get; set; }
        public string TMolName2 { get; set; }
        public Nullable<short> TMolType { get; set; }
        public Nullable<short> TMolFlag1 { get; set; }
        public Nullable<short> TMolFlag2 { get; set; }
        public Nullable<System.DateTime> TMolFlag3 { get; set; }
        public string TMolImage1 { get; set; }
        /// <summary>
        /// Double, so null (not set) stays distinct from 0 hours.
        /// </summary>
        public Nullable<double> TMolTotalHour { get; set; }
    }
}
