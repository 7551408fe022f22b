/*
 * Defines the Entity Framework context through which the program reaches the VS4T and VS4V sets of
 * the ERP database. The model comes from the metadata named by the ERPEntities connection string,
 * and each entity class below is exposed as one DbSet for querying and saving.
 */
using System.Data.Entity;
using System.Data.Entity.Infrastructure;

namespace Syrono.Web
{
    public class ERPEntities : DbContext
    {
        /// <summary>
        /// The name= form makes Entity Framework look the connection string up in the application's
        /// config file and throw if no entry of that name exists, instead of treating the text as a
        /// database name.
        /// </summary>
        public ERPEntities()
            : base("name=ERPEntities")
        {
        }
    
        /// <summary>
        /// Throwing here stops Entity Framework from building a model from the classes by
        /// convention; the context only works with the model described by the connection string's
        /// metadata, so a plain connection string fails at first use.
        /// </summary>
        protected override void OnModelCreating(DbModelBuilder modelBuilder)
        {
            throw new UnintentionalCodeFirstException();
        }
    
        /// <summary>
        /// Entity Framework assigns every DbSet property when the context is created, so none of
        /// them is null; being virtual lets a test double replace a set.
        /// </summary>
        public virtual DbSet<VS4TARCampaign> VS4TARCampaign { get; set; }
        public virtual DbSet<VS4TLocation> VS4TLocation { get; set; }
        public virtual DbSet<VS4TOtherIncome> VS4TOtherIncome { get; set; }
        public virtual DbSet<VS4TPOS> VS4TPOS { get; set; }
        public virtual DbSet<VS4TPOSMB> VS4TPOSMB { get; set; }
        public virtual DbSet<VS4TPricelist> VS4TPricelist { get; set; }
        public virtual DbSet<VS4TPricelistMB> VS4TPricelistMB { get; set; }
        public virtual DbSet<VS4TProduct> VS4TProduct { get; set; }
        public virtual DbSet<VS4TProduct2> VS4TProduct2 { get; set; }
        public virtual DbSet<VS4TProduct3> VS4TProduct3 { get; set; }
        public virtual DbSet<VS4TProject> VS4TProject { get; set; }
        public virtual DbSet<VS4TPromotion> VS4TPromotion { get; set; }
        public virtual DbSet<VS4TPromotionMB> VS4TPromotionMB { get; set; }
        public virtual DbSet<VS4TPromotionSet> VS4TPromotionSet { get; set; }
        public virtual DbSet<VS4TPromotionSetMB> VS4TPromotionSetMB { get; set; }
        public virtual DbSet<VS4TSO> VS4TSO { get; set; }
        public virtual DbSet<VS4TSO2> VS4TSO2 { get; set; }
        public virtual DbSet<VS4TSO3> VS4TSO3 { get; set; }
        public virtual DbSet<VS4TSOBook> VS4TSOBook { get; set; }
        public virtual DbSet<VS4TSystem> VS4TSystem { get; set; }
        public virtual DbSet<VS4TSystemBranch> VS4TSystemBranch { get; set; }
        public virtual DbSet<VS4TSystemGroup> VS4TSystemGroup { get; set; }
        public virtual DbSet<VS4TSystemUser> VS4TSystemUser { get; set; }
        public virtual DbSet<VS4TUnit> VS4TUnit { get; set; }
        public virtual DbSet<VS4TUser> VS4TUser { get; set; }
        public virtual DbSet<VS4TUserEmployee> VS4TUserEmployee { get; set; }
        public virtual DbSet<VS4TWelfare> VS4TWelfare { get; set; }
        public virtual DbSet<VS4TBranch> VS4TBranch { get; set; }
        public virtual DbSet<VS4TEmpLeaveType> VS4TEmpLeaveType { get; set; }
        public virtual DbSet<VS4TEmployee> VS4TEmployee { get; set; }
        public virtual DbSet<VS4TEmployee2> VS4TEmployee2 { get; set; }
        public virtual DbSet<VS4TPoint> VS4TPoint { get; set; }
        public virtual DbSet<VS4TPointBook> VS4TPointBook { get; set; }
        public virtual DbSet<VS4TPointTrans> VS4TPointTrans { get; set; }
        public virtual DbSet<VS4TPointTransMB> VS4TPointTransMB { get; set; }
        public virtual DbSet<VS4TAR> VS4TAR { get; set; }
        /// <summary>
        /// Adding a set here needs a matching entity in the model metadata as well, or the context
        /// throws when that set is used.
        /// </summary>
        public virtual DbSet<VS4VPointOnHand> VS4VPointOnHand { get; set; }
        public virtual DbSet<VS4VPointOnHandDT> VS4VPointOnHandDT { get; set; }
        public virtual DbSet<VS4VPointTrans> VS4VPointTrans { get; set; }
        public virtual DbSet<VS4VPointTransH> VS4VPointTransH { get; set; }
        public virtual DbSet<VS4VPointTransSum> VS4VPointTransSum { get; set; }
        public virtual DbSet<VS4TSODelivery> VS4TSODelivery { get; set; }
        public virtual DbSet<VS4TSOMB> VS4TSOMB { get; set; }
        public virtual DbSet<VS4TDocumentStatus> VS4TDocumentStatus { get; set; }
        public virtual DbSet<VS4TQuotation> VS4TQuotation { get; set; }
        public virtual DbSet<VS4TQuotationBook> VS4TQuotationBook { get; set; }
        public virtual DbSet<VS4TQuotationMB> VS4TQuotationMB { get; set; }
    }
}
