/*
 * Serves Syncfusion report viewer requests and fills the reports with data from SQL Server.
 * PostReportAction stores the posted query, conditions and parameters in HttpContext.Items and
 * hands the request to ReportHelper; later in the same request OnInitReportOptions resolves the
 * .rdl file on disk and OnReportLoaded turns the conditions into report parameters and loads each
 * data set through GetDataTable. GetValue maps a report code such as Sales/Inv01 to file path
 * parts and is also used by RenderApiController for PDF export. GetReportQuery returns a report's
 * stored XML query text.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Reflection;
using System.Security.Principal;
using System.Web;
using System.Web.Http;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Serialization;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using Syncfusion.EJ.ReportViewer;
using Syncfusion.RDL.DOM;
using Syrono.Library;
using Syrono.Library.Authentication.Models;
using Syrono.Library.Data.Models;

namespace Syrono.Web.Controllers
{
    public class ReportApiController : ApiController, IReportController
    {
        /// <summary>
        /// log4net logger named after the declaring type; only GetReportQuery writes to it.
        /// </summary>
        readonly log4net.ILog logger = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// When any value in the post is "GetDataSourceCredential", params, sqlMain and conditions
        /// are copied into HttpContext.Items, which lasts for this request only. The copy has to
        /// happen before ProcessReport, because OnReportLoaded reads sqlMain and conditions back
        /// from Items.
        /// </summary>
        public object PostReportAction(Dictionary<string, object> jsonResult)
        {
            if (jsonResult.ContainsValue("GetDataSourceCredential") && jsonResult.ContainsKey("params"))
            {
                System.Web.HttpContext.Current.Items.Add("parakey", jsonResult["params"]);
            }

            if (jsonResult.ContainsValue("GetDataSourceCredential") && jsonResult.ContainsKey("sqlMain"))
            {
                System.Web.HttpContext.Current.Items.Add("sqlMain", jsonResult["sqlMain"]);

            }

            if (jsonResult.ContainsValue("GetDataSourceCredential") && jsonResult.ContainsKey("conditions"))
            {
                System.Web.HttpContext.Current.Items.Add("conditions", jsonResult["conditions"]);

            }
            return ReportHelper.ProcessReport(jsonResult, this);
        }

        [ActionName("GetResource")]
        [AcceptVerbs("GET")]
        public object GetResource(string key, string resourcetype, bool isPrint)
        {
            return ReportHelper.GetResource(key, resourcetype, isPrint);
        }

        /// <summary>
        /// Applies only to the main report: the client's report code is replaced by the path
        /// GetValue finds, e.g. Sales/Inv01 becomes the last file matching INV01*.rdl in
        /// App_Data/Reports/SALES/. A subreport keeps its own path, which OnReportLoaded resolves
        /// next to the main report.
        /// </summary>
        public void OnInitReportOptions(ReportViewerOptions reportOption)
        {
            if (reportOption.SubReportModel == null)
                reportOption.ReportModel.ReportPath = GetValue(reportOption.ReportModel.ReportPath, "ReportPath");
        }

        /// <summary>
        /// Rebuilds the parameter list from the stored conditions, then fills the data sources of
        /// either the subreport being rendered or the main report. The parameters are always
        /// replaced, with an empty list when no conditions were posted.
        /// </summary>
        public void OnReportLoaded(ReportViewerOptions reportOption)
        {

            List<Syncfusion.Reports.EJ.ReportParameter> Paralist = new List<Syncfusion.Reports.EJ.ReportParameter>();
            string conditions = "";

            string querystr = "";


            if (System.Web.HttpContext.Current.Items.Contains("conditions"))
            {
                conditions = HttpContext.Current.Items["conditions"].ToString();

                if (conditions != "")
                {
                    // The whole condition string is passed as one parameter named "conditions",
                    // and each of its pairs also becomes a parameter of its own.
                    Paralist.Add(new Syncfusion.Reports.EJ.ReportParameter
                    {
                        Name = "conditions",
                        Labels = new List<string> { "conditions" },
                        Values = new List<string> { conditions }
                    });

                    char[] delimiters = ";".ToCharArray();


                    // "a=1;b=2" adds a="1" and b="2". Each segment needs an '=': an empty segment,
                    // such as one left by a trailing ';', has no pair[1] and throws. A value
                    // containing another '=' keeps only the text up to that second '='.
                    foreach (string text in conditions.Split(delimiters))
                    {
                        char[] delimiters2 = "=".ToCharArray();
                        string[] pair = text.Split(delimiters2);
                        Paralist.Add(new Syncfusion.Reports.EJ.ReportParameter
                        {
                            Name = pair[0],
                            Labels = new List<string> { pair[0] },
                            Values = new List<string> { pair[1] }
                        });
                    }
                }

            }

            reportOption.ReportModel.Parameters = Paralist;

            querystr = "";

            if (reportOption.SubReportModel != null)
            {
                // The subreport file sits in the main report's folder, e.g. main
                // C:\R\SALES\INV01.RDL with subreport Lines gives C:\R\SALES\Lines.rdl.
                var path = System.IO.Path.GetDirectoryName(reportOption.ReportModel.ReportPath) + "\\" + reportOption.SubReportModel.ReportPath + ".rdl";
                ReportDefinition report = DeSerializeReport(path);
                ReportParameters param = report.ReportParameters;

                // Each subreport parameter that arrived with values sets the first of them as the
                // default of the matching .rdl parameter. GetDataTable binds these defaults when
                // the condition list is empty.
                foreach (Syncfusion.Reports.EJ.ReportParameterInfo reportParameterInfo in (List<Syncfusion.Reports.EJ.ReportParameterInfo>)reportOption.SubReportModel.Parameters)
                {
                    foreach (Syncfusion.RDL.DOM.ReportParameter parameter in (List<Syncfusion.RDL.DOM.ReportParameter>)param)
                    {
                        if (reportParameterInfo.Name == parameter.Name && reportParameterInfo.Values != null && reportParameterInfo.Values.Count > 0)
                        {
                            parameter.DefaultValue = new DefaultValue();
                            parameter.DefaultValue.Values = new Values();
                            parameter.DefaultValue.Values.Add(reportParameterInfo.Values[0].ToString());
                        }
                    }
                }
                IList<string> dataSetNames = ReportHelper.GetDataSetNames();
                DataTable table = new DataTable();
                ((List<Syncfusion.Reports.EJ.ReportDataSource>)reportOption.SubReportModel.DataSources).Clear();
                // The subreport's data sources are rebuilt from scratch, one table for each named
                // data set. First() throws if the .rdl defines no data set with that name.
                foreach (string data in reportOption.SubReportModel.DataSourceName)
                {
                    var Dset = report.DataSets.Where((t) => t.Name == data);

                    string sql = Dset.First().Query.CommandText;

                    string connectionString = DataSourceChannel(report.DataSources, Dset.First().Query.DataSourceName);

                    table = GetDataTable(sql, connectionString, param, reportOption.ReportModel.Parameters);

                    ((List<Syncfusion.Reports.EJ.ReportDataSource>)reportOption.SubReportModel.DataSources).Add(new Syncfusion.Reports.EJ.ReportDataSource()
                    {
                        Name = data,
                        Value = table
                    });
                }

            }

            else
            {
                ((List<Syncfusion.Reports.EJ.ReportDataSource>)reportOption.ReportModel.DataSources).Clear();
                ReportDefinition report = DeSerializeReport(reportOption.ReportModel.ReportPath);
                ReportParameters param = report.ReportParameters;
                IList<string> dataSetNames = ReportHelper.GetDataSetNames();
                DataTable table = new DataTable();
                // Each data set named by ReportHelper is loaded with its own .rdl query, unless
                // sqlMain was posted and is not empty; then that one query replaces the command
                // text of every data set.
                foreach (string data in dataSetNames)
                {
                    var Dset = report.DataSets.Where((t) => t.Name == data);
                    string sql = Dset.First().Query.CommandText;

                    if (System.Web.HttpContext.Current.Items.Contains("sqlMain"))
                    {
                        querystr = HttpContext.Current.Items["sqlMain"].ToString();
                        if (querystr != "")
                        {
                            sql = querystr;
                        }
                    }
                    

                    string connectionString = DataSourceChannel(report.DataSources, Dset.First().Query.DataSourceName);

                    table = GetDataTable(sql, connectionString, param, reportOption.ReportModel.Parameters);

                    ((List<Syncfusion.Reports.EJ.ReportDataSource>)reportOption.ReportModel.DataSources).Add(new Syncfusion.Reports.EJ.ReportDataSource()
                    {
                        Name = data,
                        Value = table
                    });
                }

            }
        }

        
        /// <summary>
        /// Finds the data source of that name, where First() throws if none matches, but the
        /// connection string returned always comes from the ERPEntities context, whichever source
        /// the .rdl names.
        /// </summary>
        public string DataSourceChannel( DataSources datasources , string datasourceName)
        {
            var Dsource = datasources.Where((t) => t.Name == datasourceName).First();

            using (var context = new ERPEntities())
            {
                return context.Database.Connection.ConnectionString;
            }
        }
        /// <summary>
        /// Runs the query and returns its rows as a DataTable, or null if anything fails: the
        /// connection, the parameter binding or the query itself. A null table is still added as
        /// the report data source.
        /// </summary>
        public DataTable GetDataTable(string querystr, string connection, ReportParameters _params, IEnumerable<Syncfusion.Reports.EJ.ReportParameter> _reparams)
        {
            DataTable table = new DataTable();
            try {
                using (SqlConnection conc = new SqlConnection(connection))
                {
                    using (SqlCommand cmd = new SqlCommand(string.Format(querystr), conc))
                    {
                        conc.Open();
                        // When condition parameters exist, each one is bound as @Name with its
                        // first value, and the .rdl parameters are ignored. Otherwise every .rdl
                        // parameter is bound with its first default value; a parameter without a
                        // default throws and so makes the result null.
                        if (_reparams != null && _reparams.Count() > 0)
                        {
                            foreach (Syncfusion.Reports.EJ.ReportParameter param in _reparams)
                            {
                                cmd.Parameters.AddWithValue("@" + param.Name, param.Values.First());
                            }
                        }
                        else
                        {
                            foreach (Syncfusion.RDL.DOM.ReportParameter param in _params)
                            {
                                cmd.Parameters.AddWithValue("@" + param.Name, param.DefaultValue.Values.First());
                            }
                        }
                        // CloseConnection closes the connection as soon as the reader is disposed,
                        // before the surrounding using block ends.
                        using (SqlDataReader rder = cmd.ExecuteReader(CommandBehavior.CloseConnection))
                        {
                            table.Load(rder);
                        }
                        return table;
                    }
                }
            }
            catch (Exception excp)
            {
                return null;
            }
            
        }

        /// <summary>
        /// Loads an .rdl file into the Syncfusion ReportDefinition object model. The file is opened
        /// read-only with shared read access, so other readers are not blocked.
        /// </summary>
        public ReportDefinition DeSerializeReport(string path)
        {
            ReportDefinition report = new ReportDefinition();
            FileInfo fileInfo = new FileInfo(path);
            FileStream sourceStream = new FileStream(fileInfo.FullName, FileMode.Open, FileAccess.Read, FileShare.Read);
            XElement element = XElement.Load(XmlReader.Create(sourceStream));
            // The root element's xmlns value is passed to XmlSerializer as the default namespace,
            // so one ReportDefinition type can read files written against different RDL schema
            // namespaces. A root without xmlns gives null.
            string s = element.Attributes().Where((attribute => attribute.Name.LocalName == "xmlns")).Select((attribute => attribute.Value)).FirstOrDefault<string>();

            XmlSerializer serializer = new XmlSerializer(typeof(ReportDefinition), s);
            using (StringReader stringReader = new StringReader(element.ToString()))
            {
                report = (ReportDefinition)serializer.Deserialize(stringReader);
            }

                sourceStream.Close();
            return report;
        }

        /// <summary>
        /// Splits a report reference into parts and returns the one ValueType names; empty input
        /// returns "". For "Sales/Inv01-2": the "-2" suffix is cut, giving "SALES/INV01", so path
        /// is "SALES/", filename is "INV01", and the folder searched is App_Data/Reports/SALES/.
        /// </summary>
        public string GetValue(string InitReportPath, string ValueType)
        {
            string value = string.Empty;
            if (InitReportPath != "")
            {
                string ReportPath = InitReportPath;
                // Everything from the first '-' is dropped; for a full Windows path this also cuts
                // a '-' that appears in a folder name.
                int _version = ReportPath.IndexOf("-");
                if (_version != -1)
                {
                    ReportPath = ReportPath.Substring(0, _version);
                }
                ReportPath = ReportPath.ToUpper();
                string _path = "";
                string _filename = "";
                int _indexOf = ReportPath.LastIndexOf("/");
                int _indexOfWin = ReportPath.LastIndexOf(@"\");
                string dir = "";
                if (_indexOf != -1)
                {
                    _path = ReportPath.Substring(0, _indexOf + 1); //File path plus file code
                    _filename = ReportPath.Substring(_path.Length, ReportPath.Length - _path.Length); //trip folder path
                    dir = HttpContext.Current.Server.MapPath("~/App_Data/Reports/" + _path);
                }
                // A backslash means a file system path; this branch runs after the '/' one, so it
                // wins when both separators occur, and the folder is used as is without MapPath.
                if (_indexOfWin != -1)
                {
                    _path = ReportPath.Substring(0, _indexOfWin + 1); //File path plus file code
                    _filename = ReportPath.Substring(_path.Length, ReportPath.Length - _path.Length); //trip folder path
                    dir = _path;
                }
                // filecode is the file name up to its first '-'; since a '-' was already cut
                // above, it is normally the whole file name.
                string _doc = "";
                int position = _filename.IndexOf("-");
                if (position != -1)
                {
                    _doc = _filename.Substring(0, position);
                }
                else
                {
                    _doc = _filename;
                }
                // Each file matching filename*.rdl overwrites ReportPath, so the last one in the
                // listing is returned. If the folder is missing or nothing matches, ReportPath
                // stays the uppercased, trimmed input.
                if (Directory.Exists(dir))
                {
                    foreach (var file in Directory.GetFiles(dir, _filename + "*.rdl"))
                        ReportPath = file;
                }
                // "path" and "fullpath" return the same folder prefix; any other ValueType returns
                // "".
                switch (ValueType)
                {
                    case "filecode":
                        value = _doc;
                        break;
                    case "path":
                        value = _path;
                        break;
                    case "fullpath":
                        value = _path;
                        break;
                    case "filename":
                        value = _filename;
                        break;
                    case "ReportPath":
                        value = ReportPath;
                        break;
                }
               
            }
            return value;
        }

        /// <summary>
        /// Maps an id to a stored query file, where "__" stands for a folder separator: "SALES__Q1"
        /// reads App_Data/Reports/SALES/Q1.xml. A missing file returns "", and the path is logged
        /// before and after MapPath.
        /// </summary>
        public string GetReportQuery(string id)
        {
            logger.Info("Before=~/App_Data/Reports/" + id.Replace("__", "/") + ".xml");
            string path = HttpContext.Current.Server.MapPath("~/App_Data/Reports/" + id.Replace("__", "/") + ".xml");
            logger.Info("After=" + path);
            if (File.Exists(path))
            {
                return File.ReadAllText(path);
            }
            else
            {
                return "";
            }
        }

    }



}
