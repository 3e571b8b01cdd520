/*
 * Turns an HTML report string into a finished document and opens it. GenerateReport runs a fixed
 * sequence. WriteContentToHtmlFile names the report, writes the HTML into the temp folder and
 * copies two images into a sibling "_files" folder. A subclass's CreateOutputhDocument converts
 * that file and returns the result path, OpenFile shows it, and DeleteTempFileFolder removes the
 * image folder. The HTML refers to the images by absolute paths inside that folder, so the folder
 * has to outlive the conversion. Any exception along the way is logged and handed to Alert.Error
 * rather than rethrown.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace Interop.Services.Deals.ReportGenerator
{
    public abstract class BaseDocumentWriter
    {
        public log4net.ILog log = LogManager.GetLogger(typeof(BaseDocumentWriter));

        /// <summary>
        /// Static, so every writer draws its random names from the one generator.
        /// </summary>
        private static Random random = new Random();

        private ReportType _reportType;
        
        protected string FilesFolderPath { get; set; }

        protected string OutputFilePath { get; set; }

        protected string Content { get; set; }

        protected string DocumentName { get; set; }

        protected string SecretDocumentName { get; set; }

        protected BaseDocumentWriter(string content, string documenName, ReportType reportType)
        {
            Content = content;
            DocumentName = documenName;
            SecretDocumentName = CreateRandomString();
            _reportType = reportType;
        }

        public abstract string CreateOutputhDocument();

        public void GenerateReport()
        {
            try
            {
                // The order matters: CreateOutputhDocument reads OutputFilePath, DocumentName and
                // FilesFolderPath, which only WriteContentToHtmlFile sets.
                WriteContentToHtmlFile();
                var generatedDocPath = CreateOutputhDocument();
                OpenFile(generatedDocPath);
                DeleteTempFileFolder();
            }
            catch (Exception ex)
            {
                this.log.ErrorFormat("Ошибка генерации отчета: {0}", ex.Message);
                GALRIRIX.UIBase.Alert.Error(ex);
            }
        }

        /// <summary>
        /// Repeats the 36-character alphabet 36 times and picks one random character from each
        /// copy, giving a 36-character string of capital Latin letters and digits.
        /// </summary>
        private string CreateRandomString()
        {
            return new string(Enumerable.Repeat("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789".Length)
            .Select(s => s[random.Next(s.Length)]).ToArray());
        }

        protected void WriteContentToHtmlFile()
        {
            try
            {
                // Overwrites DocumentName with the prefixed, time-stamped form, so a second call
                // on the same writer would stack another prefix and another tick count onto the
                // name.
                DocumentName = FormatDocumentName(DocumentName);
                // The HTML file gets no extension, and the image folder below is the same path
                // with "_files" appended, e.g. "<temp>\X" and "<temp>\X_files".
                OutputFilePath = Path.Combine(Path.GetTempPath(), DocumentName);
                FilesFolderPath = string.Format("{0}_files", OutputFilePath);
                Directory.CreateDirectory(FilesFolderPath);
                // OverrideImageTag needs FilesFolderPath, set two lines above, to build the
                // absolute image and file-list paths it writes into the content.
                File.WriteAllText(OutputFilePath, OverrideImageTag(Content), Encoding.UTF8);
                CopyImageFilesToTempFolder();
            }
            catch (Exception ex)
            {
                this.log.ErrorFormat("Ошибка создания HTML файла {0}: {1}", DocumentName, ex.Message);
                throw;
            }
        }

        protected void OpenFile(string filePath)
        {
            // A null, empty or missing path is silently skipped, which is what happens when a
            // subclass returns an empty string.
            if (!string.IsNullOrEmpty(filePath) && File.Exists(filePath))
            {
                // Mono's shell execute runs no opener for a file that exists; the desktop's opener is called by name.
                if (Environment.OSVersion.Platform == PlatformID.Unix) { System.Diagnostics.Process.Start("xdg-open", "\"" + filePath + "\""); return; }
                System.Diagnostics.Process.Start(filePath);
            }
        }

        protected void DeleteTempFileFolder()
        {
            if (Directory.Exists(FilesFolderPath))
            {
                // The recursive delete removes the copied images and any file list written into
                // the folder.
                Directory.Delete(FilesFolderPath, true);
            }
        }

        protected void CopyImageFilesToTempFolder()
        {

            // GetImageFilesPath always returns both keys and does not check that the files exist,
            // so File.Copy throws if an image is absent. An existing copy is overwritten.
            if (InteropPathHelper.GetImageFilesPath().TryGetValue("prirost", out var prirostFilePath))
            {
                File.Copy(prirostFilePath, Path.Combine(FilesFolderPath, "prirost.png"), true);
            }

            if (InteropPathHelper.GetImageFilesPath().TryGetValue("gmat", out var gmatFilePath))
            {
                File.Copy(gmatFilePath, Path.Combine(FilesFolderPath, "gmat.png"), true);

            }
        }

        /// <summary>
        /// Writes the file list for a web page's supporting files. MainFile points one level up
        /// from the "_files" folder: for path "&lt;temp&gt;\X_files" and filename "X" it names
        /// "&lt;temp&gt;\X.html", the HTML that ProDocumentWriter saves.
        /// </summary>
        protected void WriteToFileListXml(string path, string filename)
        {
            using (StreamWriter writer = File.CreateText(Path.Combine(path, "filelist.xml")))
            {
            writer.WriteLine("<xml xmlns:o=\"urn:schemas-microsoft-com:office:office\">");
            writer.WriteLine("<o:MainFile HRef=\"../" + filename + ".html\"/>");
            writer.WriteLine("<o:File HRef=\"colorschememapping.xml\"/>");
            writer.WriteLine("<o:File HRef=\"header.html\"/>");
            writer.WriteLine("<o:File HRef=\"filelist.xml\"/>");
            writer.WriteLine("<o:File HRef=\"prirost.png\"/>");
            writer.WriteLine("<o:File HRef=\"gmat.png\"/>");
            writer.WriteLine("</xml>");
            }
        }

        protected string OverrideImageTag(string content)
        {
            // Adds the VML and Office namespaces when that exact attribute pair is absent.
            // Regex.Replace changes every "<html" occurrence, not just the first.
            if (!content.Contains("<html xmlns:v=\"urn:schemas-microsoft-com:vml\" xmlns:o=\"urn:schemas-microsoft-com:office:office\""))
            {
                content = Regex.Replace(content, "<html", "<html xmlns:v=\"urn:schemas-microsoft-com:vml\" xmlns:o=\"urn:schemas-microsoft-com:office:office\"");
            }
            // Inserts the file-list and edit-data links plus a VML behaviour style before each
            // "<style>". This happens only when the content has a style tag and does not yet
            // mention filelist.xml.
            if (!content.Contains("filelist.xml") && content.Contains("<style>"))
            {
                string head = "<link rel=\"File-List\" href=\"" + Path.Combine(FilesFolderPath, "filelist.xml")
                    + "\"><link rel=\"Edit-Time-Data\" href=\"" + Path.Combine(FilesFolderPath, "editdata.mso")
                    + "\"><!--[if !mso]><style>v\\:* {behavior:url(#default#VML);}</style><![endif]-->";
                content = Regex.Replace(content, "<style>", head + "<style>");
            }
            var prirostPlaceholder = "<img id=\"prirost\" />";
            var replacerPrirost = CreateShapeTagById(Path.Combine(FilesFolderPath, "prirost.png"), "0", 467, 53);
            var gmaPlaceholder = "<img id=\"gma\" />";
            var replacerGma = CreateShapeTagById(Path.Combine(FilesFolderPath, "gmat.png"), "1", 200, 29);
            // Placeholders must match exactly, e.g. <img id="gma" />, or they stay plain img tags.
            // Each match becomes a v:image sized in pixels.
            return content.Replace(gmaPlaceholder, replacerGma).Replace(prirostPlaceholder, replacerPrirost);
        }

        private static string CreateShapeTagById(string imagePath, string id, double width = 0, double height = 0)
        {
            // id must parse as an integer: "0" gives "_x0000_i0000" and "1" gives "_x0000_i0001".
            // Width 467 and height 53 give "width:467px; height:53px; ".
            return string.Format("<v:image id=\"_x0000_i{0:0000}\" ", int.Parse(id)) +
                    "type=\"#_x0000_t75\" o:title=\"img" + id + "\" src=\"" + imagePath + "\" style=\"" +
                        string.Format("width:{0}px; ", width) +
                        string.Format("height:{0}px; ", height) +
                    "\"/>";
        }

        protected string GetTempFolderPath()
        {
            return Path.GetTempPath();
        }

        protected void OpenPdfFile(string pathToPdfFile)
        {
            System.Diagnostics.Process.Start(pathToPdfFile);
        }

        /// <summary>
        /// Keeps only characters matched by the pattern and drops spaces and punctuation, e.g. "ООО
        /// Ромашка, 2020" becomes "ОООРомашка2020". Ё, ё and _ are kept.
        /// </summary>
        private string NameStringReplaser(string namePart)
        {
            var name = string.Empty;
            var permittedCharacters = new Regex("[0-9А-яЁёA-Za-z_]");
            name = permittedCharacters.Matches(namePart).Cast<Match>().Aggregate(name, (current, m) => current + m.Value);
            return name;
        }

        /// <summary>
        /// For example, ReportType.AnalysisCounterpartys with "ООО Ромашка, 2020" gives
        /// "Анализ_контрагентов_ОООРомашка2020-" followed by the current UTC tick count, so
        /// repeated runs get different names.
        /// </summary>
        protected string FormatDocumentName(string namePart)
        {
            var ticks = DateTime.UtcNow.Ticks;
            var prefix = GetDocumentPrefix(_reportType);
            return string.Format("{0}_{1}-{2}", prefix, NameStringReplaser(namePart), ticks);
        }

        private string GetDocumentPrefix(ReportType reportType)
        {
            switch (reportType)
            {
                case ReportType.BankrupsyCheck:
                    return "Заключение_о_сделках";
                case ReportType.AnalysisCounterpartys:
                    return "Анализ_контрагентов";
                // Any other report type yields no prefix, so the name starts with "_".
                default:
                    return string.Empty;
            }
        }
    }
}
