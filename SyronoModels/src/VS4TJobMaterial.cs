/*
 * Holds one material line of a job: three non-nullable int members after the job number, then
 * product codes and five custom strings. These are followed by three parallel groups of quantity,
 * stock use, order use, total used and difference, each with its own unit code. Every figure is
 * stored as set, with no behavior and no references to other objects.
 */
using System;

namespace Syrono.Models
{
    public class VS4TJobMaterial
    {
        public string TJMtTJbMTJobNo { get; set; }
        public int TJMtTJbMLn { get; set; }
        public int TJMtTSpdStep { get; set; }
        /// <summary>
        /// Because TJMtTJbMLn, TJMtTSpdStep and TJMtLn are plain ints, an object built without them
        /// reads 0 in each, which cannot be told apart from a real 0.
        /// </summary>
        public int TJMtLn { get; set; }
        public Nullable<int> TJMtTJstLn { get; set; }
        public Nullable<int> TJMtLevel { get; set; }
        public Nullable<short> TJMtMatType { get; set; }
        public Nullable<short> TJMtType { get; set; }
        public string TJMtTJPdNo { get; set; }
        public string TJMtTPdtCode { get; set; }
        public string TJMtTSepCode { get; set; }
        public string TJMtProductCode { get; set; }
        public string TJMtProductName { get; set; }
        public string TJMtCustom1 { get; set; }
        public string TJMtCustom2 { get; set; }
        public string TJMtCustom3 { get; set; }
        public string TJMtCustom4 { get; set; }
        public string TJMtCustom5 { get; set; }
        public Nullable<double> TJMtQuantity { get; set; }
        public Nullable<double> TJMtUseStock { get; set; }
        public Nullable<double> TJMtUseOrder { get; set; }
        public Nullable<double> TJMtTotalUsed { get; set; }
        /// <summary>
        /// TJMtTotalDif is not computed from TJMtQuantity and TJMtTotalUsed. With a quantity of 10
        /// and 7.5 used, it reads 2.5 only if a caller stores that value.
        /// </summary>
        public Nullable<double> TJMtTotalDif { get; set; }
        public string TJMtUnitCode { get; set; }
        public Nullable<double> TJMtQuantity2 { get; set; }
        public Nullable<double> TJMtUseStock2 { get; set; }
        public Nullable<double> TJMtUseOrder2 { get; set; }
        public Nullable<double> TJMtTotalUsed2 { get; set; }
        public Nullable<double> TJMtTotalDif2 { get; set; }
        public string TJMtUnitCode2 { get; set; }
        public Nullable<double> TJMtQuantity3 { get; set; }
        public Nullable<double> TJMtUseStock3 { get; set; }
        public Nullable<double> TJMtUseOrder3 { get; set; }
        public Nullable<double> TJMtTotalUsed3 { get; set; }
        public Nullable<double> TJMtTotalDif3 { get; set; }
        public string TJMtUnitCode3 { get; set; }
        public string TJMtRemark { get; set; }
        public Nullable<short> TJMtFlag1 { get; set; }
        public Nullable<short> TJMtFlag2 { get; set; }
        public Nullable<System.DateTime> TJMtFlag3 { get; set; }
        public Nullable<short> TJMtAlternative { get; set; }
        public Nullable<int> TJMtNo { get; set; }
    }
}
