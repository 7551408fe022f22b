using System.Configuration;
using System.Data;
using System.Data.Entity.Core.EntityClient;
using System.Data.SqlClient;

namespace Syrono.Web.Controllers
{
    /// <summary>Runs a query the controllers build as text (PointController.GetPointTransaction).</summary>
    public class DataApiController
    {
        /// <summary>The rows of the query, or null when it fails.</summary>
        public DataTable GetDataTable(string sql, string connectionString)
        {
            try
            {
                var table = new DataTable();
                using (var adapter = new SqlDataAdapter(sql, connectionString))
                {
                    adapter.Fill(table);
                }
                return table;
            }
            catch (SqlException)
            {
                return null;
            }
        }

        /// <summary>The SQL Server connection string of a Web.config entry (of an entity model: its store's).</summary>
        public string GetConnectionString(string name)
        {
            string connectionString = ConfigurationManager.ConnectionStrings[name].ConnectionString;
            return connectionString.Contains("metadata=") ? new EntityConnectionStringBuilder(connectionString).ProviderConnectionString : connectionString;
        }
    }
}
