/*
 * Holds one posted record with a number, mode, title, message and poster string as plain
 * auto-properties, with no validation.
 */
using System;

namespace Syrono.Models
{
    public class VS4TNews
    {
        public string TNewNo { get; set; }
        public Nullable<short> TNewMode { get; set; }
        public Nullable<System.DateTime> TNewDate { get; set; }
        /// <summary>
        /// A separate nullable date-time from TNewDate. Neither is derived from the other.
        /// </summary>
        public Nullable<System.DateTime> TNewDateTime { get; set; }
        public string TNewPostBy { get; set; }
        public string TNewTitle { get; set; }
        public string TNewMessage { get; set; }
        public Nullable<short> TNewFlag1 { get; set; }
        public Nullable<short> TNewFlag2 { get; set; }
        public Nullable<System.DateTime> TNewFlag3 { get; set; }
    }
}
