/*
 * Holds a history record for a job number and line: a last number and date, ten custom strings
 * with check and approve names, and a second set of the same shape under the Fin prefix with its
 * own date. All members are plain settable properties, and nothing copies values between the two
 * sets.
 */
using System;

namespace Syrono.Models
{
    public class VS4TJobHistory
    {
        public string TJbHTJobNo { get; set; }
        /// <summary>
        /// TJbHLn is a non-nullable int, so an unset object reads 0 here, while every other member
        /// starts at null.
        /// </summary>
        public int TJbHLn { get; set; }
        public Nullable<int> TJbHLastNo { get; set; }
        public Nullable<System.DateTime> TJbHLastDate { get; set; }
        public string TJbHCustom1 { get; set; }
        public string TJbHCustom2 { get; set; }
        public string TJbHCustom3 { get; set; }
        public string TJbHCustom4 { get; set; }
        public string TJbHCustom5 { get; set; }
        public string TJbHCustom6 { get; set; }
        public string TJbHCustom7 { get; set; }
        public string TJbHCustom8 { get; set; }
        public string TJbHCustom9 { get; set; }
        public string TJbHCustom10 { get; set; }
        public string TJbHCheckBy { get; set; }
        public string TJbHApproveBy { get; set; }
        public Nullable<System.DateTime> TJbHFinDate { get; set; }
        public string TJbHFinCustom1 { get; set; }
        public string TJbHFinCustom2 { get; set; }
        public string TJbHFinCustom3 { get; set; }
        public string TJbHFinCustom4 { get; set; }
        public string TJbHFinCustom5 { get; set; }
        public string TJbHFinCustom6 { get; set; }
        public string TJbHFinCustom7 { get; set; }
        public string TJbHFinCustom8 { get; set; }
        public string TJbHFinCustom9 { get; set; }
        public string TJbHFinCustom10 { get; set; }
        public string TJbHFinCheckBy { get; set; }
        public string TJbHFinApproveBy { get; set; }
        public Nullable<short> TJbHFlag1 { get; set; }
        public Nullable<short> TJbHFlag2 { get; set; }
        public Nullable<System.DateTime> TJbHFlag3 { get; set; }
    }
}
