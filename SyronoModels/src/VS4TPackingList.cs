/*
 * Holds a header record as auto-properties with references, delivery terms, container and shipping
 * strings, quantity and weight totals, money totals, and groups of create, edit, confirm, approve
 * and cancel fields. It also has a collection of VS4TPackingListMB lines, which the constructor
 * starts as an empty HashSet so lines can be added without a null check. The totals are stored
 * values and are not recalculated from the lines here, so code that changes lines must update them
 * too. There is no logic or validation.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TPackingList
    {
        public VS4TPackingList()
        {
            // HashSet uses reference equality for VS4TPackingListMB. Two separate line objects
            // with identical contents are both kept.
            this.VS4TPackingListMB = new HashSet<VS4TPackingListMB>();
        }
    
        public string TPKLNo { get; set; }
        public Nullable<System.DateTime> TPKLDate { get; set; }
        public string TPKLRefNo { get; set; }
        public Nullable<System.DateTime> TPKLRefDate { get; set; }
        public string TPKLRefNo2 { get; set; }
        public string TPKLTPrjCode { get; set; }
        public string TPKLTBraCode { get; set; }
        public string TPKLTARNCode { get; set; }
        public string TPKLTShpCode { get; set; }
        public Nullable<short> TPKLDeliveryCond { get; set; }
        /// <summary>
        /// Single-precision float, about seven significant digits, unlike the double totals below.
        /// </summary>
        public Nullable<float> TPKLDeliveryTerm { get; set; }
        public string TPKLContainerNo { get; set; }
        public string TPKLShipBy { get; set; }
        /// <summary>
        /// Counts, weights and volume totals are doubles, so sums of fractional values may carry
        /// binary rounding.
        /// </summary>
        public Nullable<double> TPKLTotalQuantity { get; set; }
        public Nullable<double> TPKLTotalCarton { get; set; }
        public Nullable<double> TPKLTotalNW { get; set; }
        public Nullable<double> TPKLTotalGW { get; set; }
        public Nullable<double> TPKLTotalVolumeM { get; set; }
        /// <summary>
        /// The two money totals are decimal and are stored separately. Neither is derived from the
        /// other.
        /// </summary>
        public Nullable<decimal> TPKLGrandTotal { get; set; }
        public Nullable<decimal> TPKLGrandTotalReal { get; set; }
        public string TPKLDescription { get; set; }
        public string TPKLCreateCode { get; set; }
        public string TPKLCreateBy { get; set; }
        public Nullable<System.DateTime> TPKLCreateDate { get; set; }
        public string TPKLEditCode { get; set; }
        public string TPKLEditBy { get; set; }
        public Nullable<System.DateTime> TPKLEditDate { get; set; }
        public Nullable<short> TPKLConfirmStatus { get; set; }
        public string TPKLConfirmBy { get; set; }
        public Nullable<System.DateTime> TPKLConfirmDate { get; set; }
        public Nullable<short> TPKLApproveStatus { get; set; }
        public string TPKLApproveBy { get; set; }
        public Nullable<System.DateTime> TPKLApproveDate { get; set; }
        public string TPKLApproveNote { get; set; }
        public Nullable<short> TPKLRevision { get; set; }
        public Nullable<short> TPKLCancelStatus { get; set; }
        public string TPKLCancelNo { get; set; }
        public string TPKLCancelBy { get; set; }
        public Nullable<System.DateTime> TPKLCancelDate { get; set; }
        public string TPKLCancelNote { get; set; }
        public Nullable<short> TPKLFlag1 { get; set; }
        public Nullable<short> TPKLFlag2 { get; set; }
        public Nullable<System.DateTime> TPKLFlag3 { get; set; }
        /// <summary>
        /// Added after the flag fields but otherwise a plain nullable short. Null stays distinct
        /// from 0.
        /// </summary>
        public Nullable<short> TPKLMode { get; set; }
        /// <summary>
        /// Five free custom strings with no meaning or validation given by this class.
        /// </summary>
        public string TPKLCustom1 { get; set; }
        public string TPKLCustom2 { get; set; }
        public string TPKLCustom3 { get; set; }
        public string TPKLCustom4 { get; set; }
        public string TPKLCustom5 { get; set; }
        public string TPKLCartonName { get; set; }
    
        /// <summary>
        /// The public setter can replace the HashSet created in the constructor with another
        /// collection or null.
        /// </summary>
        public virtual ICollection<VS4TPackingListMB> VS4TPackingListMB { get; set; }
    }
}
