/*
 * Holds one country with names, phone code, continent code and groups. Its VS4TAP, VS4TAR and
 * VS4TCompetitor collections are empty when the object is created.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TCountry
    {
        public VS4TCountry()
        {
            this.VS4TAP = new HashSet<VS4TAP>();
            this.VS4TAR = new HashSet<VS4TAR>();
            this.VS4TCompetitor = new HashSet<VS4TCompetitor>();
        }

        public string TCouCode { get; set; }
        public string TCouName { get; set; }
        public string TCouName2 { get; set; }
        public string TCouPhoneCode { get; set; }
        public string TCouTCTNCode { get; set; }
        public string TCouGroup1 { get; set; }
        public string TCouGroup2 { get; set; }
        public Nullable<short> TCouFlag1 { get; set; }
        public Nullable<short> TCouFlag2 { get; set; }
        public Nullable<System.DateTime> TCouFlag3 { get; set; }
        public Nullable<short> TCouVisaType { get; set; }
        /// <summary>
        /// TCouAirportList is a single string, so callers must split and join any list it holds;
        /// this class does not parse it.
        /// </summary>
        public string TCouAirportList { get; set; }
        public virtual ICollection<VS4TAP> VS4TAP { get; set; }
        public virtual ICollection<VS4TAR> VS4TAR { get; set; }
        public virtual ICollection<VS4TCompetitor> VS4TCompetitor { get; set; }
    }
}
