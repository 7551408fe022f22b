/*
 * Gives LINQ to SQL access to the invoice tables. Each constructor passes a connection or
 * connection string, together with a mapping source, to DataContext. The three properties expose
 * typed tables whose queries compose and run against the database only when enumerated.
 */
using System.Data.Linq;
using System.Data.Linq.Mapping;
using System.Data;
using System.Linq.Expressions;

namespace Syrono.Cloud.dbContext
{
	[global::System.Data.Linq.Mapping.DatabaseAttribute(Name="COLOSSEUM")]
	public class VS4TARInvoiceDataContext : System.Data.Linq.DataContext
	{
		
		/// <summary>
		/// One instance is shared by all contexts, and table and column mapping is read from
		/// attributes on the entity classes.
		/// </summary>
		private static System.Data.Linq.Mapping.MappingSource mappingSource = new AttributeMappingSource();

		/// <summary>
		/// Reads the named connection string from configuration. If that entry is absent, the
		/// indexer returns null and reading ConnectionString throws.
		/// </summary>
		public VS4TARInvoiceDataContext() : 
				base(global::System.Configuration.ConfigurationManager.ConnectionStrings["COLOSSEUMConnectionString1"].ConnectionString, mappingSource)
		{
		}

		public VS4TARInvoiceDataContext(string connection) : 
				base(connection, mappingSource)
		{
		}

		public VS4TARInvoiceDataContext(System.Data.IDbConnection connection) : 
				base(connection, mappingSource)
		{
		}

		public VS4TARInvoiceDataContext(string connection, System.Data.Linq.Mapping.MappingSource mappingSource) : 
				base(connection, mappingSource)
		{
		}

		public VS4TARInvoiceDataContext(System.Data.IDbConnection connection, System.Data.Linq.Mapping.MappingSource mappingSource) : 
				base(connection, mappingSource)
		{
		}

		public System.Data.Linq.Table<VS4TARInvoice> VS4TARInvoices
		{
			get
			{
				return this.GetTable<VS4TARInvoice>();
			}
		}
		
		public System.Data.Linq.Table<VS4TARInvoice2> VS4TARInvoice2s
		{
			get
			{
				return this.GetTable<VS4TARInvoice2>();
			}
		}
		
		public System.Data.Linq.Table<VS4TARInvoiceMB> VS4TARInvoiceMBs
		{
			get
			{
				return this.GetTable<VS4TARInvoiceMB>();
			}
		}
	}
}
