/*
 * Holds one link row, an int matching TTxTID's type and an employee code string, plus flags.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTaxTrans2Emp
    {
        public int TTxETTxTID { get; set; }
        public string TTxETEmpCode { get; set; }
        public Nullable<short> TTxEFlag1 { get; set; }
        public Nullable<short> TTxEFlag2 { get; set; }
        public Nullable<System.DateTime> TTxEFlag3 { get; set; }
    }
}
