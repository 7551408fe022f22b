/*
 * Holds a plain record of a named month-and-day entry with an int id. Month and day are separate
 * nullable shorts with no range check, so a month of 2 with a day of 30 is accepted.
 */
using System;

namespace Syrono.Models
{
    public class VS4THoliday
    {
        public int THysID { get; set; }
        public Nullable<short> THysMonth { get; set; }
        public Nullable<short> THysDay { get; set; }
        public string THysName { get; set; }
        public Nullable<short> THysFix { get; set; }
        public Nullable<short> THysFlag1 { get; set; }
        public Nullable<short> THysFlag2 { get; set; }
        public Nullable<System.DateTime> THysFlag3 { get; set; }
    }
}
