/*
 * Holds one record of an int id, two names and flags; the id reads 0 until set.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTitle
    {
        public int TTtlID { get; set; }
        public string TTtlName { get; set; }
        public string TTtlName2 { get; set; }
        public Nullable<short> TTtlFlag1 { get; set; }
        public Nullable<short> TTtlFlag2 { get; set; }
        public Nullable<System.DateTime> TTtlFlag3 { get; set; }
    }
}
