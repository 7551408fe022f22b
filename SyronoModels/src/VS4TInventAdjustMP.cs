/*
 * Has the same keys and the same thirteen properties, with the same names and types, as the first
 * thirteen of VS4TInventAdjustMB. It lacks that class's three New quantities, TIjMType and
 * TIjMAmountNew, so code copying between the two must skip those five fields.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventAdjustMP
    {
        public string TIjMTIjtNo { get; set; }
        public int TIjMLn { get; set; }
        public Nullable<double> TIjMQuantityBal { get; set; }
        public Nullable<double> TIjMQuantityAdj { get; set; }
        public Nullable<double> TIjMQuantityBal2 { get; set; }
        public Nullable<double> TIjMQuantityAdj2 { get; set; }
        public Nullable<double> TIjMQuantityBal3 { get; set; }
        public Nullable<double> TIjMQuantityAdj3 { get; set; }
        public Nullable<decimal> TIjMAmountAdj { get; set; }
        public Nullable<decimal> TIjMAmountBal { get; set; }
        public Nullable<short> TIjMFlag1 { get; set; }
        public Nullable<short> TIjMFlag2 { get; set; }
        public Nullable<System.DateTime> TIjMFlag3 { get; set; }
    }
}
