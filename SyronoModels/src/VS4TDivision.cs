/*
 * Holds one division with a VS4TBranch reference and a VS4TDepartment collection, which the
 * constructor starts empty so departments can be added at once.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TDivision
    {
        public VS4TDivision()
        {
            // VS4TBranch is not set here and stays null, and it is not kept in step with
            // TDivTBraCode.
            this.VS4TDepartment = new HashSet<VS4TDepartment>();
        }

        public string TDivCode { get; set; }
        public string TDivName { get; set; }
        public string TDivName2 { get; set; }
        public string TDivDocCode { get; set; }
        public string TDivTBraCode { get; set; }
        public Nullable<short> TDivInSideDepth { get; set; }
        public string TDivTDiTCode { get; set; }
        /// <summary>
        /// TDivLevel, TDivPathKey, TDivPathWidth and TDivPath are stored as given. Nothing here
        /// builds or checks the path from the level or the width, so callers must keep them
        /// consistent.
        /// </summary>
        public Nullable<short> TDivLevel { get; set; }
        public string TDivPathKey { get; set; }
        public Nullable<short> TDivPathWidth { get; set; }
        public string TDivPath { get; set; }
        public Nullable<short> TDivFlag1 { get; set; }
        public Nullable<short> TDivFlag2 { get; set; }
        public Nullable<System.DateTime> TDivFlag3 { get; set; }
        public Nullable<short> TDivCostGroup { get; set; }
        public virtual VS4TBranch VS4TBranch { get; set; }
        public virtual ICollection<VS4TDepartment> VS4TDepartment { get; set; }
    }
}
