/*
 * Holds one record's values as plain settable properties with no logic of its own, plus a
 * reference to a VS4TISOGroup object. Every property starts at null, and the class keeps no link
 * between TISOTISGCode and that reference.
 */
using System;

namespace Syrono.Models
{
    public class VS4TISO
    {
        public string TISOCode { get; set; }
        public string TISOTISGCode { get; set; }
        public string TISOName { get; set; }
        public string TISORevision { get; set; }
        public Nullable<System.DateTime> TISOStartDate { get; set; }
        /// <summary>
        /// Nullable&lt;short&gt; holds -32768 to 32767, so an int page count must be cast, and an
        /// unchecked cast of 40000 stores -25536.
        /// </summary>
        public Nullable<short> TISOTotalPage { get; set; }
        public Nullable<short> TISOTotalRevise { get; set; }
        public string TISOTDivCode { get; set; }
        public string TISONote { get; set; }
        public string TISOType { get; set; }
        public string TISOCommandAlias { get; set; }
        public string TISOReportAlias { get; set; }
        public string TISOFilename { get; set; }
        public string TISODescription { get; set; }
        public Nullable<short> TISOFlag1 { get; set; }
        public Nullable<short> TISOFlag2 { get; set; }
        public Nullable<System.DateTime> TISOFlag3 { get; set; }

        public virtual VS4TISOGroup VS4TISOGroup { get; set; }
    }
}
