/*
 * Holds one flat record of settable properties with no behaviour; TSPPLn is a plain short and
 * reads 0 when unset, while every other member reads null.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSOPayPeriod
    {
        public string TSPPTSODNo { get; set; }
        public short TSPPLn { get; set; }
        public Nullable<System.DateTime> TSPPDueDate { get; set; }
        public string TSPPCondition { get; set; }
        public string TSPPTPPTCode { get; set; }
        public string TSPPTPyTAlias { get; set; }
        public string TSPPTCurCode { get; set; }
        /// <summary>
        /// TSPPPercent is a float while TSPPmount and TSPPAmountInRate are decimal, so combining
        /// them needs a cast: (decimal)TSPPPercent.Value * TSPPmount.Value with 25f and 400m gives
        /// 10000m.
        /// </summary>
        public Nullable<float> TSPPPercent { get; set; }
        public Nullable<decimal> TSPPmount { get; set; }
        public Nullable<double> TSPPExchangeRate { get; set; }
        public Nullable<decimal> TSPPAmountInRate { get; set; }
        public string TSPPNote { get; set; }
        public Nullable<short> TSPPFlag1 { get; set; }
        public Nullable<short> TSPPFlag2 { get; set; }
        public Nullable<System.DateTime> TSPPFlag3 { get; set; }
    }
}
