/*
 * Holds one input record of a type, codes, a period, a time and flags, with no references and no
 * logic.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTimeInput
    {
        /// <summary>
        /// The id is nullable, so a record can exist with no id at all.
        /// </summary>
        public Nullable<int> TTIPID { get; set; }
        public string TTIPTHPfCode { get; set; }
        public Nullable<short> TTIPType { get; set; }
        public string TTIPCode { get; set; }
        public string TTIPBarCode { get; set; }
        public Nullable<short> TTIPPeriod { get; set; }
        public Nullable<System.DateTime> TTIPTime { get; set; }
        public Nullable<short> TTIPFlag1 { get; set; }
        public Nullable<short> TTIPFlag2 { get; set; }
        public Nullable<System.DateTime> TTIPFlag3 { get; set; }
        public Nullable<short> TTIPInputType { get; set; }
        public string TTIPNo { get; set; }
    }
}
