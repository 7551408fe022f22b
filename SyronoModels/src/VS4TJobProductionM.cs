/*
 * Holds one record as settable auto-properties and has no logic of its own. Any range checks or
 * consistency between members must come from the code that fills or reads the object. Most numeric
 * and date members are Nullable, so a missing value stays distinct from zero or the default date.
 * The VS4TMRPStepName reference is set separately from the scalar members, and nothing here keeps
 * them in step. Because the class is partial, other declarations of it in the namespace can add
 * members.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TJobProductionM
    {
        public string TJPMTJPdNo { get; set; }
        public int TJPMLn { get; set; }
        public Nullable<int> TJPMStep { get; set; }
        public Nullable<int> TJPMLevel { get; set; }
        public Nullable<int> TJPMRevision { get; set; }
        public string TJPMTSepCode { get; set; }
        public Nullable<int> TJPMWeek { get; set; }
        /// <summary>
        /// Nullable&lt;double&gt; arithmetic carries null through: with TJPMMan = 2.0 and
        /// TJPMMachine = null, TJPMMan * TJPMMachine is null, not 0. Use GetValueOrDefault() where
        /// a zero fallback is wanted.
        /// </summary>
        public Nullable<double> TJPMMan { get; set; }
        public Nullable<double> TJPMMachine { get; set; }
        public Nullable<double> TJPMCapacity { get; set; }
        public Nullable<double> TJPMHourPerDay { get; set; }
        public Nullable<short> TJPMCapacityHour { get; set; }
        public Nullable<double> TJPMCapPerHour { get; set; }
        public Nullable<double> TJPMCapPerDay { get; set; }
        public Nullable<double> TJPMEstimateDay { get; set; }
        /// <summary>
        /// TJPMSetupTime, TJPMLeadIn and TJPMLeadOut are short?, so they hold -32768 to 32767.
        /// Narrowing an int of 40000 needs an explicit cast and wraps to -25536 in an unchecked
        /// context.
        /// </summary>
        public Nullable<short> TJPMSetupTime { get; set; }
        public Nullable<short> TJPMLeadIn { get; set; }
        public Nullable<short> TJPMLeadOut { get; set; }
        public Nullable<double> TJPMTime { get; set; }
        public string TJPMLink1 { get; set; }
        public string TJPMFormulaCode { get; set; }
        public string TJPMFormulaName { get; set; }
        public Nullable<short> TJPMProductBy { get; set; }
        public string TJPMTSecCode { get; set; }
        public string TJPMTAgtCode { get; set; }
        public string TJPMEngine { get; set; }
        /// <summary>
        /// Nothing checks date order. A record whose TJPMPlanEndDate is earlier than its
        /// TJPMPlanStartDate is stored as given.
        /// </summary>
        public Nullable<System.DateTime> TJPMPlanStartDate { get; set; }
        public Nullable<System.DateTime> TJPMPlanEndDate { get; set; }
        public Nullable<System.DateTime> TJPMStartDate { get; set; }
        public Nullable<System.DateTime> TJPMEndDate { get; set; }
        public Nullable<short> TJPMDependent { get; set; }
        public string TJPMTAPNCode { get; set; }
        public Nullable<short> TJPMProcessStatus { get; set; }
        public Nullable<double> TJPMRequest { get; set; }
        /// <summary>
        /// The plain, 2 and 3 variants of Request, Arrear, FinishQT, Amount, AmountEngine,
        /// AmountNet, TotalTrans, AmountTrans and Loss are separate fields. None is computed from
        /// another, so updating one leaves its siblings unchanged.
        /// </summary>
        public Nullable<double> TJPMRequest2 { get; set; }
        public Nullable<double> TJPMRequest3 { get; set; }
        public Nullable<double> TJPMArrear { get; set; }
        public Nullable<double> TJPMArrear2 { get; set; }
        public Nullable<double> TJPMArrear3 { get; set; }
        /// <summary>
        /// TJPMFinishPC is float, unlike the double quantities around it, so it keeps about seven
        /// significant digits. Assigning a double to it needs an explicit cast and may lose
        /// precision.
        /// </summary>
        public Nullable<float> TJPMFinishPC { get; set; }
        public Nullable<double> TJPMFinishQT { get; set; }
        public Nullable<double> TJPMFinishQT2 { get; set; }
        public Nullable<double> TJPMFinishQT3 { get; set; }
        public Nullable<double> TJPMAmount { get; set; }
        public Nullable<double> TJPMAmount2 { get; set; }
        public Nullable<double> TJPMAmount3 { get; set; }
        public Nullable<double> TJPMAmountEngine { get; set; }
        public Nullable<double> TJPMAmountEngine2 { get; set; }
        public Nullable<double> TJPMAmountEngine3 { get; set; }
        public Nullable<double> TJPMAmountNet { get; set; }
        public Nullable<double> TJPMAmountNet2 { get; set; }
        public Nullable<double> TJPMAmountNet3 { get; set; }
        public Nullable<double> TJPMTotalTrans { get; set; }
        public Nullable<double> TJPMTotalTrans2 { get; set; }
        public Nullable<double> TJPMTotalTrans3 { get; set; }
        public Nullable<double> TJPMAmountTrans { get; set; }
        public Nullable<double> TJPMAmountTrans2 { get; set; }
        public Nullable<double> TJPMAmountTrans3 { get; set; }
        public Nullable<double> TJPMLoss { get; set; }
        public Nullable<double> TJPMLoss2 { get; set; }
        public Nullable<double> TJPMLoss3 { get; set; }
        public Nullable<double> TJPMAmountLost { get; set; }
        public string TJPMTPdtCode { get; set; }
        public Nullable<double> TJPMQuantity { get; set; }
        public string TJPMDescription { get; set; }
        public string TJPMDescription1 { get; set; }
        public Nullable<short> TJPMStatus { get; set; }
        public Nullable<short> TJPMCheckTrans { get; set; }
        public Nullable<short> TJPMCheckSemiCode { get; set; }
        public Nullable<short> TJPMCheckClose { get; set; }
        public Nullable<short> TJPMUsed { get; set; }
        public string TJPMAppCode { get; set; }
        public string TJPMAppName { get; set; }
        public Nullable<System.DateTime> TJPMAppDate { get; set; }
        public Nullable<double> TJPMFGPC { get; set; }
        public string TJPMTWRMCode { get; set; }
        public Nullable<short> TJPMFlag1 { get; set; }
        public Nullable<short> TJPMFlag2 { get; set; }
        public Nullable<System.DateTime> TJPMFlag3 { get; set; }
        public Nullable<short> TJPMAlternative { get; set; }
        public Nullable<short> TJPMHolidayType { get; set; }
        public string TJPMTMoSCode { get; set; }
        public string TJPMTQCSCode { get; set; }
        public Nullable<short> TJPMSelfMaterial { get; set; }
    
        /// <summary>
        /// Being virtual lets a derived type override this property. It starts as null and is not
        /// tied to TJPMTSepCode or any other string member by this class.
        /// </summary>
        public virtual VS4TMRPStepName VS4TMRPStepName { get; set; }
    }
}
