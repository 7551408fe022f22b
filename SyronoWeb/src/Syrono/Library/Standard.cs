using System;
using Syrono.DraneNix;

namespace Syrono.Library
{
    /// <summary>Conversions the Web API controllers share.</summary>
    public class Standard
    {
        /// <summary>
        /// The OLE DB form of the entity context's SQL Server connection string, as the VB data
        /// layer (Database2Object, DatabaseEnvironment) opens it.
        /// </summary>
        public string FormatConnectionString(string connectionString)
        {
            return "Provider=SQLOLEDB;" + connectionString;
        }

        /// <summary>A date posted as text, read as the VB StandardObject reads a typed date.</summary>
        public DateTime CTDATE(string text)
        {
            return new StandardObject().CTDATE(text);
        }
    }
}
