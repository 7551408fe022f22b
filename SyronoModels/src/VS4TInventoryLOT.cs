/*
 * Holds one lot record described by text product, custom, serial and lot fields plus a lot date.
 * It also carries receipt, purchase, invoice, QA, cost, fee, VAT and machine fields, and a virtual
 * reference to a VS4TProduct object. All members are auto-properties with no logic, so no cost is
 * derived from another here; callers compute and store them. Numeric types vary by field between
 * decimal?, double?, float? and short?, which matters when copying into VS4TInventoryLOTP.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventoryLOT
    {
        public string TIMCTPdtCode { get; set; }
        public string TIMCCustom1 { get; set; }
        public string TIMCSerialNo { get; set; }
        public string TIMCLotNo { get; set; }
        /// <summary>
        /// The only non-nullable value member, so when unset it is DateTime.MinValue rather than
        /// null.
        /// </summary>
        public DateTime TIMCLotDate { get; set; }
        public string TIMCReceiveNo { get; set; }
        /// <summary>
        /// Pairs with TIMCReceiveNo, but either one can be absent on its own: this number is
        /// nullable and the string can be null.
        /// </summary>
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
        /// A float? here, while TIMCPerQuantity is a double?. A float keeps about seven significant
        /// digits, so 0.1f widened to double reads 0.100000001490116.
        /// </summary>
        public Nullable<float> TIMCUnitCalc { get; set; }
        /// <summary>
        /// A double? here, unlike the decimal? fields TIMCLastUnitCost and TIMCInputCost, so
        /// combining them needs an explicit cast.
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
        /// A float? here but a double? in VS4TInventoryLOTP. Assigning that double to this field
        /// needs an explicit (float?) cast, which drops precision.
        /// </summary>
        public Nullable<float> TIMCUnitRatio { get; set; }
        /// <summary>
        /// Stored as a string, unlike TIMCUnitRatio. Copying it into VS4TInventoryLOTP, where it is
        /// a double?, needs parsing. Text that is not a number makes double.Parse throw
        /// FormatException, while double.TryParse returns false.
        /// </summary>
        public string TIMCUnit2Ratio { get; set; }
        public string TIMCUnit3Ratio { get; set; }
        public Nullable<System.DateTime> TIMCLastDate { get; set; }
        public Nullable<System.DateTime> TIMCConsignFSDate { get; set; }
        public Nullable<System.DateTime> TIMCConsignLSDate { get; set; }
        public Nullable<short> TIMCAccountLevel { get; set; }
        public Nullable<short> TIMCIsOwner { get; set; }
        public Nullable<short> TIMCFlag1 { get; set; }
        public Nullable<short> TIMCFlag2 { get; set; }
        public Nullable<System.DateTime> TIMCFlag3 { get; set; }
        public string TIMCPKI { get; set; }
        /// <summary>
        /// Spelled TIMCBarcode here but TIMCBarCode in VS4TInventoryLOTP, so code written against
        /// one name does not compile against the other.
        /// </summary>
        public string TIMCBarcode { get; set; }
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
        /// <summary>
        /// Present here but not in VS4TInventoryLOTP, so its value has nowhere to go in a copy to
        /// that class.
        /// </summary>
        public string TIMCTIvsCode { get; set; }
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
        public Nullable<decimal> TIMCDM { get; set; }
        public Nullable<decimal> TIMCDL { get; set; }
        public Nullable<decimal> TIMCOS { get; set; }
        public Nullable<decimal> TIMCMOH { get; set; }
        /// <summary>
        /// Not computed from the fee, duty and cost fields above it. Adding those with lifted
        /// operators yields null if any of them is null.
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

        /// <summary>
        /// Virtual, so a subclass can override it. Setting it does not change TIMCTPdtCode, and
        /// setting TIMCTPdtCode does not change it.
        /// </summary>
        public virtual VS4TProduct VS4TProduct { get; set; }
    }
}
