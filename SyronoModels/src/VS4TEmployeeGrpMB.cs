/*
 * Holds one flat record of get/set properties with virtual references to a VS4TEmpGroupDoc, a
 * VS4TEmployeeGroup and a VS4TPositionGroup. The string code fields beside them are separate
 * auto-properties, so setting a reference does not update any code, nor the reverse.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmployeeGrpMB
    {
        public string TEGMTEgdNo { get; set; }
        public int TEGMLn { get; set; }
        public string TEGMTEmpCode { get; set; }
        public string TEGMTEmGCode { get; set; }
        public string TEGMTPgpCode { get; set; }
        public Nullable<System.DateTime> TEgmApproveTime { get; set; }
        public Nullable<short> TEgmStatus { get; set; }
        public Nullable<short> TEgmFlag1 { get; set; }
        public Nullable<short> TEgmFlag2 { get; set; }
        public Nullable<System.DateTime> TEgmFlag3 { get; set; }
        public string TEgmDescription { get; set; }
    
        public virtual VS4TEmpGroupDoc VS4TEmpGroupDoc { get; set; }
        public virtual VS4TEmployeeGroup VS4TEmployeeGroup { get; set; }
        public virtual VS4TPositionGroup VS4TPositionGroup { get; set; }
    }
}
