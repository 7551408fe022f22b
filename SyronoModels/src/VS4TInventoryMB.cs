/*
 * Holds one inventory row with a text document number and an int line. It carries product and lot
 * identity, in and out quantities, amounts, source references, from and to location and pallet
 * codes, and virtual references to inventory-type, location and product objects. All members are
 * auto-properties and none derives another. The quantity and amount fields are therefore only as
 * consistent as the code that fills them.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventoryMB
    {
        public string TInMTInvNo { get; set; }
        /// <summary>
        /// Not nullable, so when unset it reads 0.
        /// </summary>
        public int TInMLn { get; set; }
        public Nullable<int> TInMTACPTACYID { get; set; }
        public Nullable<int> TInMTACPID { get; set; }
        public string TInMTPdtCode { get; set; }
        public string TInMCustom1 { get; set; }
        public string TInMSerialNo { get; set; }
        public string TInMLotNo { get; set; }
        public System.DateTime TInMLotDate { get; set; }
        public string TInMScrapLevel { get; set; }
        public Nullable<double> TInMQuantityCalc { get; set; }
        /// <summary>
        /// A float? ratio while the quantities around it are double?. Widening carries the float
        /// rounding, so 0.1f reads about 0.100000001.
        /// </summary>
        public Nullable<float> TInMUnitRatio { get; set; }
        public Nullable<double> TInMQuantityBase { get; set; }
        public string TInMTUntCode { get; set; }
        public Nullable<double> TInMInQuantity { get; set; }
        public Nullable<double> TInMOutQuantity { get; set; }
        /// <summary>
        /// A decimal? while TInMAmouQuantity2 and TInMAmouQuantity3 are double?, so working with
        /// the three together needs casts.
        /// </summary>
        public Nullable<decimal> TInMAmouQuantity { get; set; }
        public Nullable<double> TInMAmouQuantity2 { get; set; }
        public Nullable<double> TInMAmouQuantity3 { get; set; }
        public Nullable<decimal> TInMAmount { get; set; }
        public Nullable<short> TInMStatus { get; set; }
        /// <summary>
        /// The from and to codes are separate strings, and nothing here checks that they are set or
        /// that they differ.
        /// </summary>
        public string TInMFromTLctCode { get; set; }
        public string TInMTLctCode { get; set; }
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
        public string TInMTPltCode { get; set; }
        public string TInMFromTPltCode { get; set; }
        public Nullable<double> TInMQuantityCost { get; set; }
        public Nullable<decimal> TInMAgentPrice2 { get; set; }
        public Nullable<decimal> TInMAgentPrice3 { get; set; }
        public string TInMTIvsCode { get; set; }
        public string TInMFromTIvsCode { get; set; }
        /// <summary>
        /// A short? here, not the float? used for TIMCUnitCalc in VS4TInventoryLOT.
        /// </summary>
        public Nullable<short> TInMUnitCalc { get; set; }
        public Nullable<double> TInMUnitCost { get; set; }
        public string TInMCustomerPallet { get; set; }

        /// <summary>
        /// These references are held apart from TInMTInTAlias, TInMTLctCode and TInMTPdtCode, so
        /// setting one side does not update the other.
        /// </summary>
        public virtual VS4TInventoryType VS4TInventoryType { get; set; }
        public virtual VS4TLocation VS4TLocation { get; set; }
        public virtual VS4TProduct VS4TProduct { get; set; }
    }
}
