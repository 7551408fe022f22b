/*
 * Stores one line of scheduling dates, quantities and totals, plus a reference back to a VS4TMDS.
 * TMDMLn, TMDMTMDSTSOBLn and TMDMTMDSLn are non-nullable ints that start at 0, so an unassigned
 * value looks the same as 0. The quantity and total members come in plain, 2 and 3 variants that
 * are each assigned separately, and nothing here sums, converts or checks them.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TMDSMB
    {
        /// <summary>
        /// TMDMTMDNNo and the VS4TMDS reference are independent, and setting one does not change
        /// the other. Code that links a line to a header must set both.
        /// </summary>
        public string TMDMTMDNNo { get; set; }
        public int TMDMLn { get; set; }
        public Nullable<int> TMDMRevision { get; set; }
        public Nullable<short> TMDMPriority { get; set; }
        public string TMDMTMDSTSOBTSODNo { get; set; }
        public int TMDMTMDSTSOBLn { get; set; }
        public int TMDMTMDSLn { get; set; }
        public string TMDMVehicleNo { get; set; }
        public Nullable<short> TMDMDeliveryType { get; set; }
        public string TMDMTRouCode { get; set; }
        public string TMDMTShpCode { get; set; }
        public string TMDMTAssCode { get; set; }
        public Nullable<int> TMDMTime { get; set; }
        /// <summary>
        /// TMDMES, TMDMLS, TMDMEF and TMDMLF are DateTime? members with no ordering enforced. A
        /// comparison such as TMDMES &lt; TMDMLF is false when either side is null.
        /// </summary>
        public Nullable<System.DateTime> TMDMES { get; set; }
        public Nullable<System.DateTime> TMDMLS { get; set; }
        public Nullable<System.DateTime> TMDMEF { get; set; }
        public Nullable<System.DateTime> TMDMLF { get; set; }
        public Nullable<int> TMDMDepedStep { get; set; }
        public Nullable<System.DateTime> TMDMStartDate { get; set; }
        public Nullable<System.DateTime> TMDMEndDate { get; set; }
        public Nullable<System.DateTime> TMDMPlanStartDate { get; set; }
        public Nullable<System.DateTime> TMDMPlanEndDate { get; set; }
        public Nullable<double> TMDMQuantity { get; set; }
        public Nullable<double> TMDMQuantity2 { get; set; }
        public Nullable<double> TMDMQuantity3 { get; set; }
        public Nullable<double> TMDMTotalRequest { get; set; }
        public Nullable<double> TMDMTotalRequest2 { get; set; }
        public Nullable<double> TMDMTotalRequest3 { get; set; }
        public Nullable<double> TMDMTotalArrear { get; set; }
        public Nullable<double> TMDMTotalArrear2 { get; set; }
        public Nullable<double> TMDMTotalArrear3 { get; set; }
        /// <summary>
        /// The three FinishPC members are float, while the quantities are double. A value such as
        /// 0.1 stored here is rounded to float precision, so 0.1f does not compare equal to the
        /// double 0.1.
        /// </summary>
        public Nullable<float> TMDMFinishPCBill { get; set; }
        public Nullable<float> TMDMFinishPCOrder { get; set; }
        public Nullable<float> TMDMFinishPC { get; set; }
        public Nullable<double> TMDMFinishQT { get; set; }
        public Nullable<double> TMDMFinishQT2 { get; set; }
        public Nullable<double> TMDMFinishQT3 { get; set; }
        public Nullable<double> TMDMTotalLoss { get; set; }
        public Nullable<double> TMDMTotalLoss2 { get; set; }
        public Nullable<double> TMDMTotalLoss3 { get; set; }
        public Nullable<short> TMDMFlag1 { get; set; }
        public Nullable<short> TMDMFlag2 { get; set; }
        public Nullable<System.DateTime> TMDMFlag3 { get; set; }
        public Nullable<double> TMDMTotalDelivery { get; set; }
        public Nullable<double> TMDMTotalDelivery2 { get; set; }
        public Nullable<double> TMDMTotalDelivery3 { get; set; }
        public Nullable<double> TMDMTotalJobArr { get; set; }
        public Nullable<double> TMDMTotalJobArr2 { get; set; }
        public Nullable<double> TMDMTotalJobArr3 { get; set; }
        public Nullable<double> TMDMTotalIV { get; set; }
        public Nullable<double> TMDMTotalIV2 { get; set; }
        public Nullable<double> TMDMTotalIV3 { get; set; }
        public Nullable<double> TMDMTotalIVArrear { get; set; }
        public Nullable<double> TMDMTotalIVArrear2 { get; set; }
        public Nullable<double> TMDMTotalIVArrear3 { get; set; }
    
        public virtual VS4TMDS VS4TMDS { get; set; }
    }
}
