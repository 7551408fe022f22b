/*
 * A line row has a string document number and an int line at its head. It carries product, serial
 * and lot data, in, out and balance quantities in three sets, an amount, from and to location
 * codes, source and order references, agent prices and QA fields. Apart from TInMLn, every
 * value-type member is nullable.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TInventoryMBP
    {
        public string TInMTInvNo { get; set; }
        public int TInMLn { get; set; }
        /// <summary>
        /// Nullable here, while VS4TInventPeriod's TIvPTACPTACYID and TIvPTACPID are plain ints; an
        /// equality test against those ints is false whenever this side is null.
        /// </summary>
        public Nullable<int> TInMTACPTACYID { get; set; }
        public Nullable<int> TInMTACPID { get; set; }
        public string TInMTPdtCode { get; set; }
        public string TInMCustom1 { get; set; }
        public string TInMSerialNo { get; set; }
        public string TInMLotNo { get; set; }
        public Nullable<System.DateTime> TInMLotDate { get; set; }
        public string TInMScrapLevel { get; set; }
        public Nullable<double> TInMQuantityCalc { get; set; }
        /// <summary>
        /// A float while TInMQuantityBase is a double: TInMUnitRatio * TInMQuantityBase promotes to
        /// double, so 2.5f and 4.0 give 10.0, and a null on either side gives null.
        /// </summary>
        public Nullable<float> TInMUnitRatio { get; set; }
        public Nullable<double> TInMQuantityBase { get; set; }
        public string TInMTUntCode { get; set; }
        public Nullable<double> TInMInQuantity { get; set; }
        public Nullable<double> TInMOutQuantity { get; set; }
        /// <summary>
        /// This is a decimal while the second and third balance quantities are doubles, and mixing
        /// them needs an explicit cast because C# has no implicit conversion between decimal and
        /// double.
        /// </summary>
        public Nullable<decimal> TInMAmouQuantity { get; set; }
        public Nullable<double> TInMInQuantity2 { get; set; }
        public Nullable<double> TInMOutQuantity2 { get; set; }
        public Nullable<double> TInMAmouQuantity2 { get; set; }
        public Nullable<double> TInMInQuantity3 { get; set; }
        public Nullable<double> TInMOutQuantity3 { get; set; }
        public Nullable<double> TInMAmouQuantity3 { get; set; }
        public Nullable<decimal> TInMAmount { get; set; }
        public Nullable<short> TInMStatus { get; set; }
        public string TInMFromTLctCode { get; set; }
        public string TInMTLctCode { get; set; }
        public string TInMFromTPltCode { get; set; }
        public string TInMTPltCode { get; set; }
        public string TInMDescription { get; set; }
        public string TInMTInTAlias { get; set; }
        public string TInMTSODNo { get; set; }
        public Nullable<int> TInMTSOBLn { get; set; }
        public Nullable<int> TInMTMDSLn { get; set; }
        public Nullable<short> TInMSourceType { get; set; }
        public string TInMSourceNo { get; set; }
        public Nullable<int> TInMSourceLn { get; set; }
        public string TInMQuantityText { get; set; }
        public string TInMQuantityCutTxt { get; set; }
        public Nullable<double> TInMQuantityCut { get; set; }
        public Nullable<double> TInMQuantityFirst { get; set; }
        public Nullable<double> TInMArrear { get; set; }
        public Nullable<short> TInMShow { get; set; }
        public Nullable<decimal> TInMAgentPrice { get; set; }
        public Nullable<short> TInMQAStatus { get; set; }
        public string TInMQANote { get; set; }
        public Nullable<short> TInMFlag1 { get; set; }
        public Nullable<short> TInMFlag2 { get; set; }
        public Nullable<System.DateTime> TInMFlag3 { get; set; }
        /// <summary>
        /// TInMQuantityCost and TInMUnitCost are doubles while TInMAmount and the agent prices are
        /// decimals, so multiplying a cost by a price needs an explicit cast on one side.
        /// </summary>
        public Nullable<double> TInMQuantityCost { get; set; }
        public Nullable<decimal> TInMAgentPrice2 { get; set; }
        public Nullable<decimal> TInMAgentPrice3 { get; set; }
        public string TInMTIvsCode { get; set; }
        public Nullable<short> TInMUnitCalc { get; set; }
        public Nullable<double> TInMUnitCost { get; set; }
    }
}
