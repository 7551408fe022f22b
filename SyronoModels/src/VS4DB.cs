/*
 * Exposes an Entity Framework DbContext whose get-only properties hand out one DbSet per entity
 * type, so callers query and add rows through a single context instance. Each property calls
 * Set<T>() on every read instead of keeping a field, and changes made through any of these sets
 * are tracked together by that context.
 */
using System.Data.Entity;

namespace Syrono.Models {
    /// <summary>
    /// No constructor is declared, so the base parameterless DbContext constructor runs and Entity
    /// Framework picks connection settings by its naming convention.
    /// </summary>
    public class VS4DB  :DbContext {

        /// <summary>
        /// Set&lt;T&gt;() returns the context's set for that entity type, and the context hands
        /// back that same set on later reads of the property, so no backing field is needed.
        /// </summary>
        public DbSet<VS4TUser> VS4TUsers {
            get { return Set<VS4TUser>(); }
        }
        public DbSet<VS4TEmployee> VS4TEmployees {
            get { return Set<VS4TEmployee>(); }
        }
        public DbSet<VS4TAP> VS4TAPs {
            get { return Set<VS4TAP>(); }
        }

        public DbSet<VS4TAR> VS4TARs {
            get { return Set<VS4TAR>(); }
        }
        public DbSet<VS4TSOBook> VS4TSOBooks {
            get { return Set<VS4TSOBook>(); }
        }
        public DbSet<VS4TSO> VS4TSOs {
            get { return Set<VS4TSO>(); }
        }

        public DbSet<VS4TSO2> VS4TSO2s {
            get { return Set<VS4TSO2>(); }
        }
        public DbSet<VS4TSOMB> VS4TSOMBs {
            get { return Set<VS4TSOMB>(); }
        }
        public DbSet<VS4TSODelivery> VS4TSODeliverys {
            get { return Set<VS4TSODelivery>(); }
        }
        public DbSet<VS4TARInvoiceBook> VS4TARInvoiceBooks {
            get { return Set<VS4TARInvoiceBook>(); }
        }
        public DbSet<VS4TARInvoice> VS4TARInvoices {
            get { return Set<VS4TARInvoice>(); }
        }
        public DbSet<VS4TARInvoiceMB> VS4TARInvoiceMBs {
            get { return Set<VS4TARInvoiceMB>(); }
        }

        public DbSet<VS4TARInvoicePay> VS4TARInvoicePays {
            get { return Set<VS4TARInvoicePay>(); }
        }
        public DbSet<VS4TARInvoiceDep> VS4TARInvoiceDeps {
            get { return Set<VS4TARInvoiceDep>(); }
        }


        public DbSet<VS4TGLBook> VS4TGLBooks {
            get { return Set<VS4TGLBook>(); }
        }
        public DbSet<VS4TARVoucher> VS4TARvouchers {
            get { return Set<VS4TARVoucher>(); }
        }
        public DbSet<VS4TARVDocRef> VS4TARVDocRefs {
            get { return Set<VS4TARVDocRef>(); }
        }
        public DbSet<VS4TARVoucherPay> VS4TARVoucherPays {
            get { return Set<VS4TARVoucherPay>(); }
        }
        public DbSet<VS4TTeasuryTrans> VS4TTeasuryTranss {
            get { return Set<VS4TTeasuryTrans>(); }
        }
        public DbSet<VS4TTeasuryTransMB> VS4TTeasuryTransMBs {
            get { return Set<VS4TTeasuryTransMB>(); }
        }
        public DbSet<VS4TChequeRec> VS4TChequeRecs {
            get { return Set<VS4TChequeRec>(); }
        }
        public DbSet<VS4TChequeRec2RV> VS4TChequeRec2RVs {
            get { return Set<VS4TChequeRec2RV>(); }
        }
        public DbSet<VS4TGLTrans> VS4TGLTranss {
            get { return Set<VS4TGLTrans>(); }
        }
        /// <summary>
        /// Like every set above, this one belongs to the same context, so rows added here are
        /// written in the same SaveChanges call as rows added through the others.
        /// </summary>
        public DbSet<VS4TGLTransSub> VS4TGLTransSubs {
            get { return Set<VS4TGLTransSub>(); }
        }
    }
}
