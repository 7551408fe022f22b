/*
 * Holds one numbered record of a given VS4TInsuranceType. It carries reference numbers, asset
 * details, a premium with a currency code, and a period and an age that each have a unit string.
 * It also has start and expiry dates and field groups for create, edit, confirm, approve and
 * cancel. Every member is a plain auto-property, so nothing is validated or computed here.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInsurance
    {
        public string TIslNo { get; set; }
        public string TIslRefNo { get; set; }
        public string TIslRefNo2 { get; set; }
        public Nullable<System.DateTime> TIslDate { get; set; }
        /// <summary>
        /// TIslTIsTCode holds the type code as text beside the VS4TInsuranceType reference, and
        /// setting one leaves the other unchanged.
        /// </summary>
        public string TIslTIsTCode { get; set; }
        public string TIslInsuraceNo { get; set; }
        public string TIslSaftyNo { get; set; }
        public string TIslSaftyBy { get; set; }
        public string TIslRequestBy { get; set; }
        public string TIslOwner { get; set; }
        public string TIslGainBy { get; set; }
        public string TIslAssetCode { get; set; }
        public string TIslAssetName { get; set; }
        public string TIslSerialNo { get; set; }
        public string TIslDescription { get; set; }
        /// <summary>
        /// The premium is a decimal whose currency sits in a separate string, so premiums cannot be
        /// summed safely without also checking TIslPremiumCurCode.
        /// </summary>
        public Nullable<decimal> TIslPremium { get; set; }
        public string TIslPremiumCurCode { get; set; }
        /// <summary>
        /// Each count is split from its unit string; for example, a period of 12 is meaningless
        /// without TIslPMPeriodUnit, and neither field checks the other.
        /// </summary>
        public Nullable<short> TIslPMTotalPeriod { get; set; }
        public string TIslPMPeriodUnit { get; set; }
        public Nullable<int> TIslInsureAge { get; set; }
        public string TIslInsureAgeUnit { get; set; }
        /// <summary>
        /// Both dates are optional and no rule here orders them. TIslNoExpire is a separate short
        /// that nothing here relates to TIslExpireDate.
        /// </summary>
        public Nullable<System.DateTime> TIslStartDate { get; set; }
        public Nullable<System.DateTime> TIslExpireDate { get; set; }
        public Nullable<short> TIslNoExpire { get; set; }
        /// <summary>
        /// Each stage group pairs text fields with a nullable DateTime, and the confirm, approve
        /// and cancel groups add a short status. Changing a status does not fill in its name or
        /// date.
        /// </summary>
        public string TIslCreateCode { get; set; }
        public string TIslCreateBy { get; set; }
        public Nullable<System.DateTime> TIslCreateDate { get; set; }
        public string TIslEditCode { get; set; }
        public string TIslEditBy { get; set; }
        public Nullable<System.DateTime> TIslEditDate { get; set; }
        public Nullable<short> TIslConfirmStatus { get; set; }
        public string TIslConfirmBy { get; set; }
        public Nullable<System.DateTime> TIslConfirmDate { get; set; }
        public string TIslConfirmNote { get; set; }
        public Nullable<short> TIslApproveStatus { get; set; }
        public string TIslApproveBy { get; set; }
        public Nullable<System.DateTime> TIslApproveDate { get; set; }
        public string TIslApproveNote { get; set; }
        public Nullable<short> TIslConfidential { get; set; }
        public Nullable<short> TIslCancelStatus { get; set; }
        public string TIslCancelNo { get; set; }
        public string TIslCancelBy { get; set; }
        public Nullable<System.DateTime> TIslCancelDate { get; set; }
        public string TIslCancelNote { get; set; }
        public Nullable<short> TIslFlag1 { get; set; }
        public Nullable<short> TIslFlag2 { get; set; }
        public Nullable<System.DateTime> TIslFlag3 { get; set; }
    
        public virtual VS4TInsuranceType VS4TInsuranceType { get; set; }
    }
}
