/*
 * Holds one record as flat public properties with no behaviour. It has a string number and date,
 * code and number fields named after other records, TCOAConclusion and TCOADescription, then
 * who-and-when groups for create, edit, confirm, approve and cancel. Revision has only
 * TCOARevision and TCOAReviseBy, with no date. Nearly every value type is Nullable, so an unset
 * field reads as null rather than a default.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TCOA
    {
        public string TCOANo { get; set; }
        public Nullable<System.DateTime> TCOADate { get; set; }
        /// <summary>
        /// The name ends in TCOBCode, the key name of VS4TCOABook, but no navigation property links
        /// the two, so a lookup is up to the caller.
        /// </summary>
        public string TCOATCOBCode { get; set; }
        public Nullable<short> TCOAMode { get; set; }
        public string TCOARefNo { get; set; }
        public Nullable<System.DateTime> TCOARefDate { get; set; }
        public string TCOATPrjCode { get; set; }
        public string TCOATBraCode { get; set; }
        /// <summary>
        /// TCOATIoMTIvoNo and the nullable int TCOATIoMLn form a string-and-number pair, meant to
        /// be read together.
        /// </summary>
        public string TCOATIoMTIvoNo { get; set; }
        public Nullable<int> TCOATIoMLn { get; set; }
        public Nullable<short> TCOAConclusion { get; set; }
        public string TCOADescription { get; set; }
        public string TCOACreateBy { get; set; }
        public Nullable<System.DateTime> TCOACreateDate { get; set; }
        public string TCOAEditCode { get; set; }
        public string TCOAEditBy { get; set; }
        public Nullable<System.DateTime> TCOAEditDate { get; set; }
        public Nullable<short> TCOAConfirmStatus { get; set; }
        public string TCOAConfirmBy { get; set; }
        public Nullable<System.DateTime> TCOAConfirmDate { get; set; }
        public Nullable<short> TCOAApproveStatus { get; set; }
        public string TCOAApproveBy { get; set; }
        public Nullable<System.DateTime> TCOAApproveDate { get; set; }
        public string TCOAApproveNote { get; set; }
        public Nullable<short> TCOARevision { get; set; }
        public string TCOAReviseBy { get; set; }
        public Nullable<short> TCOACancelStatus { get; set; }
        public string TCOACancelBy { get; set; }
        public Nullable<System.DateTime> TCOACancelDate { get; set; }
        public string TCOACancelNote { get; set; }
        /// <summary>
        /// As in the other classes here, Flag1 and Flag2 hold nullable numbers and Flag3 a nullable
        /// DateTime.
        /// </summary>
        public Nullable<short> TCOAFlag1 { get; set; }
        public Nullable<short> TCOAFlag2 { get; set; }
        public Nullable<System.DateTime> TCOAFlag3 { get; set; }
    }
}
