// Stand-in for Syncfusion's report viewer service (Syncfusion.EJ.ReportViewer with its report
// parameter types and RDL DOM), a report renderer that can't be had here: the types and members
// that 010's ReportApiController names. The RDL DOM reads a report definition (.rdl) with
// XmlSerializer. ReportHelper, the renderer proper, processes no report yet.
using System;
using System.Collections.Generic;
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

    public static class ReportHelper
    {
        public static object ProcessReport(Dictionary<string, object> jsonResult, IReportController controller)
        {
            throw new NotSupportedException("The report viewer stand-in processes no report yet.");
        }

        public static object GetResource(string key, string resourcetype, bool isPrint)
        {
            throw new NotSupportedException("The report viewer stand-in has no resources yet.");
        }

        public static IList<string> GetDataSetNames()
        {
            throw new NotSupportedException("The report viewer stand-in processes no report yet.");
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
