/*
 * Gives LINQ to SQL access to the COLOSSEUM database through five typed table properties, each
 * fetched from GetTable when read. Suppresses the missing-XML-comment warning for the public
 * members.
 */
#pragma warning disable 1591

namespace Syrono.Cloud.dbContext
{
	using System.Data.Linq;
	using System.Data.Linq.Mapping;
	using System.Data;
	using System.Linq.Expressions;

	[global::System.Data.Linq.Mapping.DatabaseAttribute(Name="COLOSSEUM")]
	public class VS4TSaleOrderDataContext : System.Data.Linq.DataContext
	{
		
		/// <summary>
		/// Shared by every instance built without its own mapping source, so the attribute mapping
		/// is read once per type rather than once per context.
		/// </summary>
		private static System.Data.Linq.Mapping.MappingSource mappingSource = new AttributeMappingSource();
		
    /// <summary>
    /// Needs a connection string named COLOSSEUMConnectionString in the application configuration.
    /// </summary>
    public VS4TSaleOrderDataContext() : 
    		base(global::System.Configuration.ConfigurationManager.ConnectionStrings["COLOSSEUMConnectionString"].ConnectionString, mappingSource)
    {
    }
    
    public VS4TSaleOrderDataContext(string connection) : 
    		base(connection, mappingSource)
    {
    }
    
    public VS4TSaleOrderDataContext(System.Data.IDbConnection connection) : 
    		base(connection, mappingSource)
    {
    }
    
    /// <summary>
    /// A caller-supplied mapping source replaces the shared attribute-based one for this instance
    /// only.
    /// </summary>
    public VS4TSaleOrderDataContext(string connection, System.Data.Linq.Mapping.MappingSource mappingSource) : 
    		base(connection, mappingSource)
    {
    }
    
    public VS4TSaleOrderDataContext(System.Data.IDbConnection connection, System.Data.Linq.Mapping.MappingSource mappingSource) : 
    		base(connection, mappingSource)
    {
    }
    
    public System.Data.Linq.Table<VS4TSOMB> VS4TSOMBs
    {
    	get
    	{
    		// Returns a queryable table; no database call happens until a query on it is
    		// enumerated.
    		return this.GetTable<VS4TSOMB>();
    	}
    }
    
    public System.Data.Linq.Table<VS4TSO> VS4TSOs
    {
    	get
    	{
    		return this.GetTable<VS4TSO>();
    	}
    }
    
    public System.Data.Linq.Table<VS4TSO2> VS4TSO2s
    {
    	get
    	{
    		return this.GetTable<VS4TSO2>();
    	}
    }
    
    public System.Data.Linq.Table<VS4TAP> VS4TAPs
    {
    	get
    	{
    		return this.GetTable<VS4TAP>();
    	}
    }
    
    public System.Data.Linq.Table<VS4TAPContract> VS4TAPContracts
    {
    	get
    	{
    		return this.GetTable<VS4TAPContract>();
    	}
    }
}
}
#pragma warning restore 1591
