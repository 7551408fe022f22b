/*
 * Web API that exports a report to a PDF file and then serves that file for download, so a client
 * needs two calls. renderPDFReport resolves the posted report code to its .rdl file through
 * ReportApiController.GetValue, has ReportGenerator write the PDF under App_Data/Temp, and returns
 * only the generated file name. GetPDFReport takes that name back and streams the file from the
 * same folder as an attachment.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using System.Threading.Tasks;
using System.Web;
using System.Web.Http;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System.Security.Principal;
using System.IO;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Net;
using System.Xml.Serialization;
using log4net.Config;
using Syncfusion.EJ.ReportViewer;
using Microsoft.Reporting.WebForms;
using Syrono.Web.Authentication;
using Syrono.Web.Reports;

namespace Syrono.Web.Controllers
{
    public class RenderApiController : ApiController
    {
        readonly log4net.ILog logger = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// 16 GUID bytes encode to 24 base64 characters ending in "=="; removing the padding, '+'
        /// and '/' leaves at most 22 letters and digits, which keeps the token usable in a file
        /// name.
        /// </summary>
        private string GetRandomString()
        {
            return Convert.ToBase64String(Guid.NewGuid().ToByteArray())
                   .Replace("=", "")
                   .Replace("+", "")
                   .Replace(@"\", "")
                   .Replace("/", "");
        }

        [HttpPost]
        [ValidateSubscriber]
        public async Task<IHttpActionResult> renderPDFReport(JObject jsonData)
        {
            dynamic json = jsonData;
            string path = json.itemPath;
            string sql = json.sqlMain;
            string conditions = json.conditions;
            string paramKey = json.programId;

            ReportApiController _reportapi = new ReportApiController();

            string reportPath = _reportapi.GetValue(path, "ReportPath");
            // The name joins the report's file name, a yyyyMMddHHmmss timestamp and the random
            // token, so two exports of one report in the same second still get different files.
            string fileName = _reportapi.GetValue(reportPath, "filename") + "-" + DateTime.Now.ToString("yyyyMMddHHmmss") + "-" + GetRandomString() + ".pdf";
            string full_path = HttpContext.Current.Server.MapPath("~/App_Data/Temp/" + fileName);
            string reportDir = _reportapi.GetValue(reportPath, "fullpath");

            // The PDF must be fully written before the name is returned, because the client
            // downloads it by that name through GetPDFReport.
            await ReportGenerator.GeneratePDF(sql, full_path, reportPath, conditions, reportDir);

            return Ok(fileName);
        }

        [HttpGet]
        [ValidateSubscriber]
        public HttpResponseMessage GetPDFReport(string id)
        {
            // Path.GetFileName keeps only the last segment of id, so "x/INV.pdf" is read as
            // Temp/INV.pdf; FileMode.Open throws if no such file exists.
            string filePath = HttpContext.Current.Server.MapPath("~/App_Data/Temp/" + Path.GetFileName(id));

            HttpResponseMessage result = null;

            result = Request.CreateResponse(HttpStatusCode.OK);

            result.Content = new StreamContent(new FileStream(filePath, FileMode.Open));

            result.Content.Headers.ContentDisposition = new ContentDispositionHeaderValue("attachment");

            result.Content.Headers.ContentDisposition.FileName = id;

            return result;

        }

    }
}
