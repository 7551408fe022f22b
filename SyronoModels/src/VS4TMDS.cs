/*
 * Stores one header record of dates, names, statuses, transport details and notes, and owns a
 * collection of VS4TMDSMB objects created empty in the constructor. Every scalar is a plain
 * auto-property, so the class does not keep status members consistent with their matching By, Date
 * and Note members. For example, setting TMDNApproveStatus leaves TMDNApproveBy and
 * TMDNApproveDate as they were. TMDNNo is not validated here.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TMDS
    {
        public VS4TMDS()
        {
            // The constructor is the only place this collection is created. The setter is public,
            // so assigning null later makes any Add on VS4TMDSMB throw NullReferenceException.
            this.VS4TMDSMB = new HashSet<VS4TMDSMB>();
        }
    
        public string TMDNNo { get; set; }
        public Nullable<System.DateTime> TMDNDate { get; set; }
        public string TMDNRefNo { get; set; }
        public Nullable<System.DateTime> TMDNRefDate { get; set; }
        public string TMDNDescription { get; set; }
        public string TMDNCreateCode { get; set; }
        public string TMDNCreateBy { get; set; }
        public Nullable<System.DateTime> TMDNCreateDate { get; set; }
        public string TMDNEditCode { get; set; }
        public string TMDNEditBy { get; set; }
        public Nullable<System.DateTime> TMDNEditDate { get; set; }
        public Nullable<short> TMDNConfirmStatus { get; set; }
        public string TMDNConfirmBy { get; set; }
        public Nullable<System.DateTime> TMDNConfirmDate { get; set; }
        public Nullable<short> TMDNApproveStatus { get; set; }
        public string TMDNApproveBy { get; set; }
        public Nullable<System.DateTime> TMDNApproveDate { get; set; }
        public string TMDNApproveNote { get; set; }
        /// <summary>
        /// TMDNRevision is short? here, while VS4TMDSMB.TMDMRevision is int?. Copying a line
        /// revision into the header needs an explicit cast, and values above 32767 would wrap.
        /// </summary>
        public Nullable<short> TMDNRevision { get; set; }
        public Nullable<short> TMDNCancelStatus { get; set; }
        public string TMDNCancelNo { get; set; }
        public string TMDNCancelBy { get; set; }
        public Nullable<System.DateTime> TMDNCancelDate { get; set; }
        public string TMDNCancelNote { get; set; }
        public Nullable<short> TMDNFlag1 { get; set; }
        public Nullable<short> TMDNFlag2 { get; set; }
        public Nullable<System.DateTime> TMDNFlag3 { get; set; }
        public string TMDNTShpCode { get; set; }
        public string TMDNTRouCode { get; set; }
        public string TMDNDriverPhone { get; set; }
        public string TMDNDriverCode { get; set; }
        public string TMDNDriverName { get; set; }
        public string TMDNVehicleNo { get; set; }
        public string TMDNContainerNo { get; set; }
        public string TMDNTPrjCode { get; set; }
        public string TMDNTBRaCode { get; set; }
    
        public virtual ICollection<VS4TMDSMB> VS4TMDSMB { get; set; }
    }
}
