using System.Data.Linq;
using System.Data.Linq.Mapping;

namespace Syrono.Cloud.dbContext
{
    [Database(Name = "COLOSSEUM")]
    public class VS4TUnitDataContext : DataContext
    {
        public VS4TUnitDataContext() :
            base(System.Configuration.ConfigurationManager.ConnectionStrings["COLOSSEUMConnectionString"].ConnectionString)
        {
        }

        public Table<VS4TUnit> VS4TUnits
        {
            get { return GetTable<VS4TUnit>(); }
        }
    }

    // The units the reservation page offers as programs: the columns it reads.
    [Table(Name = "dbo.VS4TUnit")]
    public class VS4TUnit
    {
        [Column(DbType = "NVarChar(255) NOT NULL", CanBeNull = false, IsPrimaryKey = true)]
        public string TUntCode { get; set; }

        [Column(DbType = "NVarChar(255)")]
        public string TUntName { get; set; }

        // Compared with the text "2" by the reservation page (the column is a smallint).
        [Column(DbType = "SmallInt")]
        public string TUntShowSFC { get; set; }
    }
}
