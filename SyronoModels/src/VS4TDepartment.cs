/*
 * Holds one department with a VS4TSection collection and a VS4TDivision reference; the constructor
 * starts the collection empty.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TDepartment
    {
        public VS4TDepartment()
        {
            // A new department therefore has an empty, non-null VS4TSection set, while
            // VS4TDivision stays null until assigned. Nothing here keeps it in step with
            // TDepTDivCode.
            this.VS4TSection = new HashSet<VS4TSection>();
        }

        public string TDepCode { get; set; }
        public string TDepName { get; set; }
        public string TDepName2 { get; set; }
        public string TDepDocCode { get; set; }
        public string TDepTDivCode { get; set; }
        public Nullable<short> TDepFlag1 { get; set; }
        public Nullable<short> TDepFlag2 { get; set; }
        public Nullable<System.DateTime> TDepFlag3 { get; set; }
        public virtual ICollection<VS4TSection> VS4TSection { get; set; }
        public virtual VS4TDivision VS4TDivision { get; set; }
    }
}
