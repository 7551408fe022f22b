/*
 * Holds one company contact person: two sets of name parts, position, phone, fax, email, image
 * paths, priority and status, with a navigation to the owning VS4TCompany.
 */
using System;

namespace Syrono.Models
{
    public class VS4TCompanyContact
    {
        public string TCpCTCmpCode { get; set; }
        public string TCpCCode { get; set; }
        public Nullable<short> TCpCSide { get; set; }
        public string TCpCTitleName { get; set; }
        public string TCpCFirstName { get; set; }
        public string TCpCMiddleName { get; set; }
        public string TCpCLastname { get; set; }
        public string TCpCNickname { get; set; }
        /// <summary>
        /// The second name set is stored independently of the first; nothing falls back from one to
        /// the other when a part is null.
        /// </summary>
        public string TCpCTitleName2 { get; set; }
        public string TCpCFirstname2 { get; set; }
        public string TCpCMiddleName2 { get; set; }
        public string TCpCLastname2 { get; set; }
        public string TCpCPosition { get; set; }
        public string TCpCRespond { get; set; }
        public string TCpCTel { get; set; }
        public string TCpCFax { get; set; }
        public string TCpCEmail { get; set; }
        public string TCpCImage1 { get; set; }
        public string TCpCCardImage1 { get; set; }
        /// <summary>
        /// TCpCPriority is a nullable short. When sorting, Comparer&lt;short?&gt;.Default puts null
        /// before every value, including negative ones.
        /// </summary>
        public Nullable<short> TCpCPriority { get; set; }
        public Nullable<short> TCpCStatus { get; set; }
        public string TCpCNote { get; set; }
        public Nullable<short> TCpCFlag1 { get; set; }
        public Nullable<short> TCpCFlag2 { get; set; }
        public Nullable<System.DateTime> TCpCFlag3 { get; set; }
        public virtual VS4TCompany VS4TCompany { get; set; }
    }
}
