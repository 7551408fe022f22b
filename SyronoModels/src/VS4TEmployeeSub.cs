/*
 * Holds one flat record of get/set properties with no behaviour or links; only TEMSLn is
 * non-nullable and reads 0 until set.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmployeeSub
    {
        public string TEMSTEmpCode { get; set; }
        public int TEMSLn { get; set; }
        public string TEMSDescription { get; set; }
        public string TEMSFilename { get; set; }
        public Nullable<short> TEMSFlag1 { get; set; }
        public Nullable<short> TEMSFlag2 { get; set; }
        public Nullable<System.DateTime> TEMSFlag3 { get; set; }
    }
}
