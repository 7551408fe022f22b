/*
 * Holds one numbered line attached to a lot, identified by product, custom, serial and lot text
 * plus the lot date. Each line carries a code, name, specification, condition, method, a text
 * value, a short? result and a note.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventoryLOTQC
    {
        public string TLQCTIMCTPdtCode { get; set; }
        public string TLQCCustom1 { get; set; }
        public string TLQCSerialNo { get; set; }
        public string TLQCLotNo { get; set; }
        public System.DateTime TLQCLotDate { get; set; }
        public int TLQCLn { get; set; }
        public string TLQCTQCCCode { get; set; }
        public string TLQCName { get; set; }
        public string TLQCSpecification { get; set; }
        public string TLQCCondition { get; set; }
        public string TLQCMethod { get; set; }
        /// <summary>
        /// Kept as a string, so any comparison as a number needs parsing first.
        /// </summary>
        public string TLQCValue { get; set; }
        public Nullable<short> TLQCResult { get; set; }
        public string TLQCNote { get; set; }
        public Nullable<short> TLQCFlag1 { get; set; }
        public Nullable<short> TLQCFlag2 { get; set; }
        public Nullable<System.DateTime> TLQCFlag3 { get; set; }
    }
}
