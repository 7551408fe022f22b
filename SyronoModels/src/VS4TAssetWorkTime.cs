/*
 * Holds one row of timing values as plain auto-properties: day numbers and counts as short?, start
 * times as DateTime?, and a string stop-day field.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetWorkTime
    {
        /// <summary>
        /// TEntLn is the only non-nullable member and starts at 0. TEntStopDay is a string while
        /// the other day fields are short?, so comparing them needs parsing.
        /// </summary>
        public int TEntLn { get; set; }
        public Nullable<short> TEntFormDay { get; set; }
        public Nullable<short> TEntToDay { get; set; }
        public Nullable<System.DateTime> TEntTimeStart { get; set; }
        public Nullable<short> TEntTime { get; set; }
        public string TEntStopDay { get; set; }
        public Nullable<short> TEntInteruptTime { get; set; }
        public Nullable<System.DateTime> TEntExpTimeStart { get; set; }
        public Nullable<short> TEntExpressTime { get; set; }
        public Nullable<short> TEntOverLoad { get; set; }
        public string TEntDescription { get; set; }
        public Nullable<short> TEntFlag1 { get; set; }
        public Nullable<short> TEntFlag2 { get; set; }
        public Nullable<System.DateTime> TEntFlag3 { get; set; }
        public string TEntTAsACode { get; set; }
    }
}
