using System.Collections.Generic;
using GALRIRIX.FA.Interop.Services.ReportGenerator.Models;
using GALRIRIX.ReportGeneration;

namespace GALRIRIX.FA.Interop.Interfaces
{
    /// <summary>A report writer: takes the page's HTML, data and chart images, then writes the document.</summary>
    public interface IHtmlDocument
    {
        void Precounstruct(string filesDirectory, string workingDirectory, string reportName, string filesFolderName,
            string json, List<DiagrammImage> images, string content);

        void SaveReport(ReportTypes reportType);
    }
}
