/*
 * Holds one item of a job: a job number and line, product and drawing codes, and three parallel
 * groups of quantity, stock and usage figures, each followed by its own unit code. It also holds
 * standard, actual and estimated cost breakdowns. Every figure is stored as set: no member sums
 * the cost parts into the totals, turns a total into a unit value, or converts quantities between
 * the three groups. The class also links back to its VS4TJob and to a VS4TProduct.
 */
using System;

namespace Syrono.Models
{
    public class VS4TJobMB
    {
        /// <summary>
        /// TJbMLn cannot be null, so an item whose line was never set reads 0.
        /// </summary>
        public string TJbMTJobNo { get; set; }
        public int TJbMLn { get; set; }
        public Nullable<short> TJbMType { get; set; }
        public string TJbMTDwgCode { get; set; }
        public string TJbMTPdtCode { get; set; }
        public string TJbMProductName { get; set; }
        public string TJbMCustom1 { get; set; }
        public string TJbMCustom2 { get; set; }
        public string TJbMCustom3 { get; set; }
        public string TJbMCustom4 { get; set; }
        public string TJbMCustom5 { get; set; }
        public string TjbMShippingMark { get; set; }
        /// <summary>
        /// TJbMUnitFactor is a double and TJbMUnitCalc is a nullable short; nothing here applies
        /// the factor to TJbMQuantityCalc or TJbMQuantity.
        /// </summary>
        public Nullable<double> TJbMUnitFactor { get; set; }
        public Nullable<double> TJbMQuantityCalc { get; set; }
        public Nullable<short> TJbMUnitCalc { get; set; }
        public string TJbMAcceptError { get; set; }
        public Nullable<double> TJbMQuantity { get; set; }
        public Nullable<double> TJbMStockOnHand { get; set; }
        public Nullable<double> TJbMUseStock { get; set; }
        public Nullable<double> TJbMUseOrder { get; set; }
        public string TJbMTUntCode { get; set; }
        public Nullable<double> TJbMQuantity2 { get; set; }
        public Nullable<double> TJbMStockOnHand2 { get; set; }
        public Nullable<double> TJbMUseStock2 { get; set; }
        public Nullable<double> TJbMUseOrder2 { get; set; }
        public string TJbMTUntCode2 { get; set; }
        public Nullable<double> TJbMQuantity3 { get; set; }
        public Nullable<double> TJbMStockOnHand3 { get; set; }
        public Nullable<double> TJbMUseStock3 { get; set; }
        public Nullable<double> TJbMUseOrder3 { get; set; }
        public string TJbMTUntCode3 { get; set; }
        public string TJbMDescription { get; set; }
        public Nullable<short> TJbMProcessStatus { get; set; }
        public Nullable<double> TJbMTotalRequest { get; set; }
        public Nullable<double> TJbMTotalRequest2 { get; set; }
        public Nullable<double> TJbMTotalRequest3 { get; set; }
        public Nullable<double> TJbMTotalArrear { get; set; }
        public Nullable<double> TJbMTotalArrear2 { get; set; }
        public Nullable<double> TJbMTotalArrear3 { get; set; }
        /// <summary>
        /// These two finish fields are floats, which keep about seven significant digits, while the
        /// matching quantities below are doubles.
        /// </summary>
        public Nullable<float> TJbMFinishPCOrder { get; set; }
        public Nullable<float> TJbMFinishPC { get; set; }
        public Nullable<double> TJbMFinishQT { get; set; }
        public Nullable<double> TJbMFinishQT2 { get; set; }
        public Nullable<double> TJbMFinishQT3 { get; set; }
        public Nullable<double> TJbMTotalLoss { get; set; }
        public Nullable<double> TJbMTotalLoss2 { get; set; }
        public Nullable<double> TJbMTotalLoss3 { get; set; }
        /// <summary>
        /// Standard, actual and estimated costs each come as DM, DL, MOH, total and unit decimals.
        /// If a caller sets DM to 10.5m, DL to 4m and MOH to 2.25m, the total still holds whatever
        /// was assigned to it, not 16.75m.
        /// </summary>
        public Nullable<decimal> TJbMStandardDM { get; set; }
        public Nullable<decimal> TJbMStandardDL { get; set; }
        public Nullable<decimal> TJbMStandardMOH { get; set; }
        public Nullable<decimal> TJbMStandardTotal { get; set; }
        public Nullable<decimal> TJbMStandardUnit { get; set; }
        public Nullable<decimal> TJbMActualDM { get; set; }
        public Nullable<decimal> TJbMActualDL { get; set; }
        public Nullable<decimal> TJbMActualMOH { get; set; }
        public Nullable<decimal> TJbMActualTotal { get; set; }
        public Nullable<decimal> TJbMActualUnit { get; set; }
        public Nullable<System.DateTime> TJbMActualLastDate { get; set; }
        public Nullable<decimal> TJbMEstimateDM { get; set; }
        public Nullable<decimal> TJbMEstimateDL { get; set; }
        public Nullable<decimal> TJbMEstimateMOH { get; set; }
        public Nullable<decimal> TJbMEstimateTotal { get; set; }
        public Nullable<decimal> TJbMEstimateUnit { get; set; }
        public string TJbMCustomText1 { get; set; }
        public string TJbMCustomText2 { get; set; }
        public string TJbMCustomText3 { get; set; }
        public string TJbMCustomText4 { get; set; }
        public string TJbMCustomText5 { get; set; }
        public string TJbMCustomText6 { get; set; }
        public string TJbMCustomText7 { get; set; }
        public string TJbMCustomText8 { get; set; }
        public string TJbMCustomText9 { get; set; }
        public string TJbMCustomText10 { get; set; }
        public Nullable<double> TJbMCustomValue1 { get; set; }
        public Nullable<double> TJbMCustomValue2 { get; set; }
        public Nullable<double> TJbMCustomValue3 { get; set; }
        public Nullable<double> TJbMCustomValue4 { get; set; }
        public Nullable<double> TJbMCustomValue5 { get; set; }
        /// <summary>
        /// TJbMUseDate is a string rather than a DateTime, so the value is kept as text with no
        /// date checking, and reading it as a date is up to the caller.
        /// </summary>
        public string TJbMUseDate { get; set; }
        public Nullable<short> TJbMSetMode { get; set; }
        public string TJbMSourceNo { get; set; }
        public Nullable<int> TJbMSourceLn { get; set; }
        public Nullable<System.DateTime> TJbMStartDate { get; set; }
        public Nullable<System.DateTime> TJbMSourceDate { get; set; }
        public string TJbMTMDMTMDNNo { get; set; }
        public Nullable<int> TJbMTMDMLn { get; set; }
        public string TJbMTWRMCode { get; set; }
        public Nullable<short> TJbMFlag1 { get; set; }
        public Nullable<short> TJbMFlag2 { get; set; }
        public Nullable<System.DateTime> TJbMFlag3 { get; set; }
        public Nullable<int> TJbMPriority { get; set; }
        /// <summary>
        /// TJbMControlQty and TJbMQuantityBase are decimals, while the other quantities are
        /// doubles, so comparing or adding them needs an explicit cast.
        /// </summary>
        public Nullable<decimal> TJbMControlQty { get; set; }
        public Nullable<decimal> TJbMQuantityBase { get; set; }
        public string TJbMKindOfPack { get; set; }
        /// <summary>
        /// Carton figures are stored values, and TJbMTotalCarton is not derived here from a
        /// quantity and TJbMPcsPerCarton. With 1200 pieces at 24 per carton, it holds 50 only if a
        /// caller sets it.
        /// </summary>
        public Nullable<double> TJbMPcsPerCarton { get; set; }
        public Nullable<double> TJbMTotalCarton { get; set; }
        public string TJbMTLblCode { get; set; }

        /// <summary>
        /// Setting VS4TJob does not add this item to that job's VS4TJobMB collection or change
        /// TJbMTJobNo; each is assigned separately.
        /// </summary>
        public virtual VS4TJob VS4TJob { get; set; }
        public virtual VS4TProduct VS4TProduct { get; set; }
    }
}
