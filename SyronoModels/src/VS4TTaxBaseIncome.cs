/*
 * Holds a code, a name, a nullable double rate and flags. It has no reference to other records and
 * no logic.
 */
using System;

namespace Syrono.Models
{
    public class VS4TTaxBaseIncome
    {
        public string TTbCCode { get; set; }
        public string TTbCName { get; set; }
        public Nullable<double> TTbCRate { get; set; }
        public Nullable<short> TTbCFlag1 { get; set; }
        public Nullable<short> TTbCFlag2 { get; set; }
        public Nullable<System.DateTime> TTbCFlag3 { get; set; }
    }
}
