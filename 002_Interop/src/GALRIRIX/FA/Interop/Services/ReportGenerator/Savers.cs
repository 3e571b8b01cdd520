using System;
using System.Collections.Generic;
using System.IO;
using GALRIRIX.FA.Interop.Interfaces;
using GALRIRIX.FA.Interop.Services.ReportGenerator.Models;
using GALRIRIX.ReportGeneration;
using Interop.Services.Deals.ReportGenerator;

namespace GALRIRIX.FA.Interop.Services.ReportGenerator
{
    /// <summary>
    /// Common part of the main report savers: Precounstruct writes the page's charts into the files
    /// folder and points their &lt;img id="…" /&gt; placeholders at them; SaveReport hands the HTML to
    /// the document writer of the edition.
    /// </summary>
    public abstract class HtmlDocumentSaver : IHtmlDocument
    {
        protected string ReportName { get; private set; }
        protected string Html { get; private set; }

        public void Precounstruct(string filesDirectory, string workingDirectory, string reportName, string filesFolderName,
            string json, List<DiagrammImage> images, string content)
        {
            ReportName = reportName;
            Directory.CreateDirectory(filesDirectory);
            foreach (var image in images ?? new List<DiagrammImage>())
            {
                var data = image.data ?? "";
                var comma = data.IndexOf(',');
                var file = Path.Combine(filesDirectory, FileUtils.FixedFileName(image.id, "_") + ".png");
                File.WriteAllBytes(file, Convert.FromBase64String(comma >= 0 ? data.Substring(comma + 1) : data));
                content = content.Replace("<img id=\"" + image.id + "\" />", "<img src=\"" + file + "\" />");
            }
            Html = content;
        }

        public void SaveReport(ReportTypes reportType)
        {
            var name = reportType == ReportTypes.Annotation ? "Аннотация_" + ReportName : ReportName;
            CreateWriter(name).GenerateReport();
        }

        protected abstract BaseDocumentWriter CreateWriter(string name);
    }

    /// <summary>Pro edition: an editable Word document in the user storage folder.</summary>
    public class ProSaver : HtmlDocumentSaver
    {
        protected override BaseDocumentWriter CreateWriter(string name) =>
            new ProDocumentWriter(Html, name, ReportType.AnalysisCounterpartys);
    }

    /// <summary>Trial edition: a watermarked, encrypted PDF only.</summary>
    public class TrialSaver : HtmlDocumentSaver
    {
        protected override BaseDocumentWriter CreateWriter(string name) =>
            new TrialDocumentWriter(Html, name, ReportType.AnalysisCounterpartys);
    }
}
