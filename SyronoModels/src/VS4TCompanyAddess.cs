/*
 * Holds one numbered address entry with phone, fax and two map file references. It has no
 * navigation to VS4TCompany, only the TCPATCmpCode string, and TCPALn reads as 0 until set.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCompanyAddess
    {
        public string TCPATCmpCode { get; set; }
        public int TCPALn { get; set; }
        public string TCPAAddress { get; set; }
        public string TCPAPhone { get; set; }
        public string TCPAFax { get; set; }
        public string TCPAMapFile { get; set; }
        public string TCPAMapFile2 { get; set; }
        public Nullable<short> TCPAFlag1 { get; set; }
        public Nullable<short> TCPAFlag2 { get; set; }
        public Nullable<System.DateTime> TCPAFlag3 { get; set; }
    }
}
