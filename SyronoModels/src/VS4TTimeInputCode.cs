/*
 * Holds one code record of a short type, codes, a name and flags.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTimeInputCode
    {
        /// <summary>
        /// A non-nullable short, so it reads 0 until set.
        /// </summary>
        public short TTICType { get; set; }
        public string TTICCode { get; set; }
        public string TTICBarCode { get; set; }
        public string TTICName { get; set; }
        public Nullable<short> TTICFlag1 { get; set; }
        public Nullable<short> TTICFlag2 { get; set; }
        public Nullable<System.DateTime> TTICFlag3 { get; set; }
    }
}
