// Stand-in for Syncfusion's report viewer service (Syncfusion.EJ.ReportViewer with its report
// parameter types and RDL DOM), a report renderer that can't be had here: the types and members
// that SyronoWeb's ReportApiController names. The RDL DOM reads a report definition (.rdl) with
// XmlSerializer. ReportHelper, the renderer proper, loads the report through the controller and
// answers its data rather than rendered pages.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;
using System.Xml.Serialization;

namespace Syncfusion.EJ.ReportViewer
{
    /// <summary>A report viewer service: the Web API controller that the viewer calls.</summary>
    public interface IReportController
    {
        object PostReportAction(Dictionary<string, object> jsonResult);
        object GetResource(string key, string resourcetype, bool isPrint);
        void OnInitReportOptions(ReportViewerOptions reportOption);
        void OnReportLoaded(ReportViewerOptions reportOption);
    }

    public class ReportViewerOptions
    {
        public ReportModel ReportModel { get; set; } = new ReportModel();
        public SubReportModel SubReportModel { get; set; }
    }

    public class ReportModel
    {
        public string ReportPath { get; set; }
        public IEnumerable<Reports.EJ.ReportParameter> Parameters { get; set; } = new List<Reports.EJ.ReportParameter>();
        public IEnumerable<Reports.EJ.ReportDataSource> DataSources { get; set; } = new List<Reports.EJ.ReportDataSource>();
    }

    public class SubReportModel
    {
        public string ReportPath { get; set; }
        public IEnumerable<Reports.EJ.ReportParameterInfo> Parameters { get; set; } = new List<Reports.EJ.ReportParameterInfo>();
        public IEnumerable<string> DataSourceName { get; set; } = new List<string>();
        public IEnumerable<Reports.EJ.ReportDataSource> DataSources { get; set; } = new List<Reports.EJ.ReportDataSource>();
    }

    /// <summary>
    /// Processes a request of the viewer: the report named by "reportPath" is initialised and loaded
    /// through the controller (OnInitReportOptions, OnReportLoaded), which fills its parameters and
    /// data sources; the answer is that report model (path, parameters, data of each data set).
    /// The stand-in renders no pages, so it has no resources.
    /// </summary>
    public static class ReportHelper
    {
        [ThreadStatic] private static string reportPath;

        public static object ProcessReport(Dictionary<string, object> jsonResult, IReportController controller)
        {
            var options = new ReportViewerOptions();
            options.ReportModel.ReportPath = (string)jsonResult["reportPath"];
            controller.OnInitReportOptions(options);
            reportPath = options.ReportModel.ReportPath;
            controller.OnReportLoaded(options);
            return options.ReportModel;
        }

        public static object GetResource(string key, string resourcetype, bool isPrint)
        {
            throw new NotSupportedException("The report viewer stand-in renders no pages, so it has no resources.");
        }

        /// <summary>The data set names of the report being loaded (DataSet elements of its definition).</summary>
        public static IList<string> GetDataSetNames()
        {
            return XDocument.Load(reportPath).Descendants().Where(e => e.Name.LocalName == "DataSet")
                .Select(e => (string)e.Attribute("Name")).ToList();
        }
    }
}

namespace Syncfusion.Reports.EJ
{
    public class ReportParameter
    {
        public string Name { get; set; }
        public List<string> Labels { get; set; }
        public List<string> Values { get; set; }
    }

    public class ReportParameterInfo
    {
        public string Name { get; set; }
        public List<string> Values { get; set; }
    }

    public class ReportDataSource
    {
        public string Name { get; set; }
        public object Value { get; set; }
    }
}

namespace Syncfusion.RDL.DOM
{
    [XmlRoot("Report")]
    public class ReportDefinition
    {
        public DataSources DataSources { get; set; }
        public DataSets DataSets { get; set; }
        public ReportParameters ReportParameters { get; set; }
    }

    public class DataSources : List<DataSource> { }

    public class DataSource
    {
        [XmlAttribute] public string Name { get; set; }
    }

    public class DataSets : List<DataSet> { }

    public class DataSet
    {
        [XmlAttribute] public string Name { get; set; }
        public Query Query { get; set; }
    }

    public class Query
    {
        public string DataSourceName { get; set; }
        public string CommandText { get; set; }
    }

    public class ReportParameters : List<ReportParameter> { }

    public class ReportParameter
    {
        [XmlAttribute] public string Name { get; set; }
        public DefaultValue DefaultValue { get; set; }
    }

    public class DefaultValue
    {
        [XmlArrayItem("Value")] public Values Values { get; set; }
    }

    public class Values : List<string> { }
}
