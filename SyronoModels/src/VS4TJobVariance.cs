/*
 * Stores standard, actual and variance figures as plain auto-properties, with no calculation
 * inside the class. Each total or variance member holds only what a caller assigned and is never
 * derived from its neighbours here. TJVAID is the only member that cannot be null, so a fresh
 * instance has TJVAID at 0 and every other member null. The class has no navigation references, so
 * any link to other records exists only as stored scalar values.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TJobVariance
    {
        public int TJVAID { get; set; }
        public Nullable<int> TJVATJbMLn { get; set; }
        public string TJVATJPDNo { get; set; }
        public Nullable<int> TJVATJPMLn { get; set; }
        public Nullable<double> TJVARMUCostS { get; set; }
        public Nullable<double> TJVARMUCostA { get; set; }
        public Nullable<double> TJVARMQS { get; set; }
        public Nullable<double> TJVARMQA { get; set; }
        /// <summary>
        /// No member is computed from another. Setting TJVARMSTD to 100 and TJVARMActual to 120
        /// leaves TJVARMV null until it is assigned directly.
        /// </summary>
        public Nullable<double> TJVARMSTD { get; set; }
        public Nullable<double> TJVARMActual { get; set; }
        public Nullable<double> TJVARMVC { get; set; }
        public Nullable<double> TJVARMVQ { get; set; }
        public Nullable<double> TJVARMV { get; set; }
        public Nullable<double> TJVADLUCostS { get; set; }
        public Nullable<double> TJVADLUCostA { get; set; }
        public Nullable<double> TJVADLQS { get; set; }
        public Nullable<double> TJVADLQA { get; set; }
        public Nullable<double> TJVADLSTD { get; set; }
        /// <summary>
        /// Comparing a Nullable&lt;double&gt; with null gives false. If TJVADLActualPD is null,
        /// both TJVADLActualPD &gt; 0 and TJVADLActualPD &lt;= 0 are false, so check HasValue
        /// before branching on sign.
        /// </summary>
        public Nullable<double> TJVADLActualPD { get; set; }
        public Nullable<double> TJVADLVC { get; set; }
        public Nullable<double> TJVADLVQ { get; set; }
        public Nullable<double> TJVADLVPD { get; set; }
        public Nullable<double> TJVARMDLActual { get; set; }
        public Nullable<double> TJVAOHS { get; set; }
        public Nullable<double> TJVAOHA { get; set; }
        public Nullable<double> TJVAOHV { get; set; }
        public Nullable<double> TJVACost { get; set; }
        public Nullable<double> TJVANewCost { get; set; }
        public Nullable<double> TJVAUnitCost { get; set; }
        public Nullable<double> TJVACostAllocate { get; set; }
        public string TJVACreateCode { get; set; }
        /// <summary>
        /// TJVACreateDate and TJVAEditDate are independent. Changing other members does not update
        /// either of them.
        /// </summary>
        public Nullable<System.DateTime> TJVACreateDate { get; set; }
        public string TJVAEditCode { get; set; }
        public Nullable<System.DateTime> TJVAEditDate { get; set; }
        public Nullable<short> TJVAFlag1 { get; set; }
        public Nullable<short> TJVAFlag2 { get; set; }
        public Nullable<System.DateTime> TJVAFlag3 { get; set; }
        public string TJVATJbMTJobNo { get; set; }
        public Nullable<double> TJVARMVE { get; set; }
        public Nullable<double> TJVADLVE { get; set; }
        public Nullable<double> TJVARTotalVariance { get; set; }
        public Nullable<double> TJVARUnitVariance { get; set; }
        public Nullable<double> TJVADLActualHR { get; set; }
        public Nullable<double> TJVADLVHR { get; set; }
        public Nullable<double> TJVADLVHRPD { get; set; }
        public Nullable<double> TJVAUnitAllocate { get; set; }
        public Nullable<double> TJVANewUnitCost { get; set; }
        public Nullable<double> TJVAHour { get; set; }
        public Nullable<double> TJVARMDLUnitActual { get; set; }
        public Nullable<double> TJVATotalSTD { get; set; }
        public Nullable<double> TJVAUnitSTD { get; set; }
        public Nullable<double> TJVAQuantity { get; set; }
        /// <summary>
        /// TJVAType is short?, holding -32768 to 32767 or null. This class gives its values no
        /// meaning and no range check.
        /// </summary>
        public Nullable<short> TJVAType { get; set; }
        public Nullable<int> TJVATACPTACYID { get; set; }
        public Nullable<int> TJVATACPID { get; set; }
        public string TJVATSecCode { get; set; }
        public Nullable<double> TJVAOHVC { get; set; }
        public Nullable<double> TJVAOHVE { get; set; }
    }
}
