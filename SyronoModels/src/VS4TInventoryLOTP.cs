/*
 * Carries the same kind of lot record as VS4TInventoryLOT with mostly the same property names, no
 * logic and no navigation property. The two classes are not interchangeable. Three ratio fields
 * are double? here, where VS4TInventoryLOT uses float? or string. The barcode property differs in
 * letter case, this class adds TIMCDuty and lacks TIMCTIvsCode, and a few members sit in a
 * different order. Any copy between the two classes has to handle each of these differences by
 * hand.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventoryLOTP
    {
        public string TIMCTPdtCode { get; set; }
        public string TIMCCustom1 { get; set; }
        public string TIMCSerialNo { get; set; }
        public string TIMCLotNo { get; set; }
        /// <summary>
        /// Not nullable, so an instance created without it holds DateTime.MinValue.
        /// </summary>
        public System.DateTime TIMCLotDate { get; set; }
        public string TIMCReceiveNo { get; set; }
        public Nullable<int> TIMCReceiveLn { get; set; }
        public string TIMCJobCode { get; set; }
        public Nullable<decimal> TIMCIsPremium { get; set; }
        public string TIMCPremiumNote { get; set; }
        public string TIMCCustom2 { get; set; }
        public string TIMCCustom3 { get; set; }
        public string TIMCCustom4 { get; set; }
        public string TIMCCustom5 { get; set; }
        public string TIMCScrapLevel { get; set; }
        public string TIMCLotNo2 { get; set; }
        public string TIMCGrade { get; set; }
        /// <summary>
        /// Both this and TIMCExpireDate are nullable, and nothing here ties TIMCNoExpire to whether
        /// TIMCExpireDate is set.
        /// </summary>
        public Nullable<short> TIMCNoExpire { get; set; }
        public Nullable<System.DateTime> TIMCExpireDate { get; set; }
        public Nullable<int> TIMCTCgTID { get; set; }
        public Nullable<short> TIMCReserve { get; set; }
        public Nullable<short> TIMCQAStatus { get; set; }
        public string TIMCQANote { get; set; }
        public Nullable<decimal> TIMCLastUnitCost { get; set; }
        public Nullable<decimal> TIMCInputCost { get; set; }
        public Nullable<double> TIMCPerQuantity { get; set; }
        /// <summary>
        /// A float? here, as in VS4TInventoryLOT, while TIMCPerQuantity beside it is a double?.
        /// </summary>
        public Nullable<float> TIMCUnitCalc { get; set; }
        /// <summary>
        /// A double? cost beside the decimal? fields TIMCLastUnitCost and TIMCInputCost. C#
        /// requires an explicit cast such as (decimal?)TIMCUnitCost to mix them, and that cast
        /// throws OverflowException on NaN or infinity.
        /// </summary>
        public Nullable<double> TIMCUnitCost { get; set; }
        public string TIMCCostCode { get; set; }
        public string TIMCTPCTAlias { get; set; }
        public string TIMCTAPNCode { get; set; }
        public string TIMCInvoiceNo { get; set; }
        public Nullable<System.DateTime> TIMCInvoiceDate { get; set; }
        public string TIMCTPODNo { get; set; }
        public Nullable<int> TIMCTPOBLn { get; set; }
        public Nullable<int> TIMCTPDELn { get; set; }
        public string TIMCTUntCode { get; set; }
        /// <summary>
        /// A double? here. Copying from the float? in VS4TInventoryLOT widens implicitly, but the
        /// digits the float already lost do not come back.
        /// </summary>
        public Nullable<double> TIMCUnitRatio { get; set; }
        /// <summary>
        /// A double? here but a string in VS4TInventoryLOT. Filling this from that text means
        /// parsing, and double.TryParse returns false on text that is not a number. Going the other
        /// way means choosing a number format.
        /// </summary>
        public Nullable<double> TIMCUnit2Ratio { get; set; }
        public Nullable<double> TIMCUnit3Ratio { get; set; }
        public Nullable<System.DateTime> TIMCLastDate { get; set; }
        public Nullable<System.DateTime> TIMCConsignFSDate { get; set; }
        public Nullable<System.DateTime> TIMCConsignLSDate { get; set; }
        public Nullable<short> TIMCAccountLevel { get; set; }
        public Nullable<short> TIMCIsOwner { get; set; }
        public string TIMCPKI { get; set; }
        /// <summary>
        /// Capital C, unlike TIMCBarcode in VS4TInventoryLOT.
        /// </summary>
        public string TIMCBarCode { get; set; }
        public Nullable<short> TIMCFlag1 { get; set; }
        public Nullable<short> TIMCFlag2 { get; set; }
        public Nullable<System.DateTime> TIMCFlag3 { get; set; }
        public string TIMCRFID { get; set; }
        public Nullable<double> TIMCQuantityCost { get; set; }
        public string TIMCInputTCurCode { get; set; }
        public Nullable<double> TIMCInputCostRate { get; set; }
        public Nullable<decimal> TIMCAdjustCost { get; set; }
        public Nullable<decimal> TIMCStandardCost { get; set; }
        public Nullable<decimal> TIMCAVGCost { get; set; }
        public Nullable<decimal> TIMCEmbUnitDMVAR { get; set; }
        public Nullable<decimal> TIMCEmbUnitDLVAR { get; set; }
        public Nullable<decimal> TIMCUnitDMVariance { get; set; }
        public Nullable<decimal> TIMCUnitDLVariance { get; set; }
        public Nullable<decimal> TIMCEmbUnitOHVAR { get; set; }
        public Nullable<decimal> TIMCUnitOHVariance { get; set; }
        public Nullable<decimal> TIMCDutyAmount { get; set; }
        public Nullable<short> TIMCCOA { get; set; }
        public Nullable<short> TIMCProposeStatus { get; set; }
        public string TIMCProposeNote { get; set; }
        public Nullable<double> TIMCUnitRatioC { get; set; }
        public Nullable<double> TIMCquantityCalc { get; set; }
        public string TIMCDiscountText { get; set; }
        public Nullable<decimal> TIMCDiscountTotal { get; set; }
        public Nullable<double> TIMCPrice { get; set; }
        public Nullable<short> TIMCVATType { get; set; }
        public Nullable<double> TIMCVATRate { get; set; }
        public Nullable<decimal> TIMCVATAmount { get; set; }
        public string TIMCTInTAlias { get; set; }
        public Nullable<double> TIMCDutyRate { get; set; }
        public Nullable<double> TIMCInputCostRateC { get; set; }
        public Nullable<decimal> TIMCOtherFee { get; set; }
        public Nullable<decimal> TIMCTransportFee { get; set; }
        public Nullable<decimal> TIMCHandlingFee { get; set; }
        public Nullable<decimal> TIMCFreightFee { get; set; }
        public Nullable<decimal> TIMCInsurance { get; set; }
        public Nullable<decimal> TIMCTransportDesc { get; set; }
        /// <summary>
        /// Exists only in this class and not in VS4TInventoryLOT, so a copy from there leaves it
        /// null.
        /// </summary>
        public Nullable<decimal> TIMCDuty { get; set; }
        public Nullable<decimal> TIMCDM { get; set; }
        public Nullable<decimal> TIMCDL { get; set; }
        public Nullable<decimal> TIMCOS { get; set; }
        public Nullable<decimal> TIMCMOH { get; set; }
        /// <summary>
        /// Stored, not derived, because nothing here adds up the fee and cost fields. Summing them
        /// with + returns null if any one is null, so 10m + null + 2m is null.
        /// </summary>
        public Nullable<decimal> TIMCCostAmount { get; set; }
        public Nullable<decimal> TIMCBahtBank { get; set; }
        public Nullable<decimal> TIMCBahtCustom { get; set; }
        public Nullable<decimal> TIMCBahtDif { get; set; }
        public Nullable<short> TIMCUnitRatioType { get; set; }
        public string TIMCMachineNo { get; set; }
        public string TIMCMachineOutlet { get; set; }
        public Nullable<short> TIMCWastage { get; set; }
        public string TIMCLOTCustom1 { get; set; }
        public string TIMCTPRMTPRDNo { get; set; }
        public Nullable<int> TIMCTPRMLn { get; set; }
    }
}
