/*
 * Turns the report HTML from the page into a Word document. WriteContentToHtmlFile names the
 * output from the analysis name plus UTC ticks and copies the two chart images to the temp folder.
 * SaveDocToHtmlHtmlFile then writes the HTML with absolute image paths, has Word save it as Word
 * HTML, adds the filelist.xml manifest and image copies to a companion folder, and saves a
 * Word-format file into the user storage folder. The chosen name is kept in static fields between
 * these steps, so two conversions must not run at once.
 */
using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using log4net;
using GALRIRIX.BLL;
using GALRIRIX.UIKernel;
using Microsoft.Office.Interop.Word;

namespace GALRIRIX.AMANG.UI.SBankrupsy
{
    public class DocumentWriter
    {
        #region Private fields
        /// <summary>
        /// Logs under HtmlBridge's logger name rather than DocumentWriter's.
        /// </summary>
        private static ILog log = LogManager.GetLogger(typeof(HtmlBridge));
        /// <summary>
        /// Path of the Word-saved HTML: the raw path plus a second .html, for example
        /// &lt;temp&gt;\Name-123.html.html.
        /// </summary>
        private static string _htmlFileByWord;
        /// <summary>
        /// Name chosen by the current WriteContentToHtmlFile call. SaveDocToHtmlHtmlFile reads it
        /// for the manifest and for the final document name.
        /// </summary>
        private static string _fileName;
        #endregion

        /// <summary>
        /// Writes the HTML to the temp folder and converts it with Word; the file name is unique
        /// by the UTC ticks of the save.
        /// </summary>
        public static void WriteContentToHtmlFile(string content, CFinAnalysis finAnalysis)
        {
            var docName = GetDocumentName(finAnalysis.Name);
            // Must be set before SaveDocToHtmlHtmlFile runs, because that method reads this static
            // field rather than a parameter.
            _fileName = docName;

            var tempPath = string.Format("{0}.html", Path.Combine(GetTempFolderPath(), _fileName));

            // The images are copied before the HTML is written, since the rewritten img tags point
            // at these temp copies.
            CopyImageFilesToTempFolder();

            SaveDocToHtmlHtmlFile(tempPath, content);
        }

        /// <summary>
        /// Copies both images into the temp folder, overwriting older copies; nothing is copied
        /// unless both keys are found.
        /// </summary>
        private static void CopyImageFilesToTempFolder()
        {
            string gmatPath;
            string prirostPath;

            //Получение первоначальных путей к изображениям
            var gmatFoundIt = BankrupsyPathHelper.GetImageFilesPath().TryGetValue("gmat", out gmatPath);
            var prirostFoundIt = BankrupsyPathHelper.GetImageFilesPath().TryGetValue("prirost", out prirostPath);

            if (prirostFoundIt)
            {
                if (gmatFoundIt)
                {
                    File.Copy(gmatPath, Path.Combine(GetTempFolderPath(), "gmat.png"), true);
                    File.Copy(prirostPath, Path.Combine(GetTempFolderPath(), "prirost.png"), true);
                }
            }
        }

        /// <summary>
        /// Same copy as CopyImageFilesToTempFolder, but into the given companion folder.
        /// </summary>
        private static void CopyImageFilesToFilesFolder(string fileFolderPath)
        {
            string gmatPath;
            string prirostPath;

            //Получение первоначальных путей к изображениям
            var gmatFoundIt = BankrupsyPathHelper.GetImageFilesPath().TryGetValue("gmat", out gmatPath);
            var prirostFoundIt = BankrupsyPathHelper.GetImageFilesPath().TryGetValue("prirost", out prirostPath);

            if (prirostFoundIt)
            {
                if (gmatFoundIt)
                {
                    File.Copy(gmatPath, Path.Combine(fileFolderPath, "gmat.png"), true);
                    File.Copy(prirostPath, Path.Combine(fileFolderPath, "prirost.png"), true);
                }
            }
        }

        /// <summary>
        /// Writes the manifest into the companion folder, then puts the two images beside it.
        /// </summary>
        private static void WriteToFileListXml(string path, string filename)
        {
            // The companion folder is made here: its name in Word depends on Word's language.
            Directory.CreateDirectory(path);
            string file = Path.Combine(path, "filelist.xml");
            using (StreamWriter streamWriter = File.CreateText(file))
            {
            streamWriter.WriteLine("<xml xmlns:o=\"urn:schemas-microsoft-com:office:office\">");
            // Word's companion folder expects this manifest; MainFile points one level up at the
            // HTML file Word wrote (filename + ".html").
            streamWriter.WriteLine("<o:MainFile HRef=\"../" + filename + ".html\"/>");
            streamWriter.WriteLine("<o:File HRef=\"colorschememapping.xml\"/>");
            streamWriter.WriteLine("<o:File HRef=\"header.html\"/>");
            streamWriter.WriteLine("<o:File HRef=\"filelist.xml\"/>");
            streamWriter.WriteLine("<image HRef=\"gmat.png\"/>");
            streamWriter.WriteLine("<image HRef=\"prirost.png\"/>");

            streamWriter.WriteLine("<o:File HRef=\"gmat.png\"/>");
            streamWriter.WriteLine("<o:File HRef=\"prirost.png\"/>");

            streamWriter.WriteLine("</xml>");
            }

            CopyImageFilesToFilesFolder(path);
        }

        /// <summary>
        /// Swaps two exact marker tags for img tags with absolute temp paths. Any other spelling of
        /// a tag, such as extra attributes or different spacing, is left untouched. The gmat marker
        /// is matched by id gma.
        /// </summary>
        private static string OverrideImageTag(string content)
        {
            var currentGmatttTag = @"<img id=""gma"" />";
            var gmatttTagString = @"<img src=""" + Path.Combine(GetTempFolderPath(), "gmat.png") + @""" />";
            var currentPrirostTag = @"<img id=""prirost"" />";
            var prirostTagString = @"<img src=""" + Path.Combine(GetTempFolderPath(), "prirost.png") + @""" />";

            var patchedContent = content.Replace(currentGmatttTag, gmatttTagString);
            patchedContent = patchedContent.Replace(currentPrirostTag, prirostTagString);

            return patchedContent;
        }

        /// <summary>
        /// Writes the raw HTML, then in one visible Word session saves it as Word HTML and as a
        /// Word document. A COMException at any step is logged at debug level and swallowed, so the
        /// caller gets no failure signal and the later steps are skipped.
        /// </summary>
        private static void SaveDocToHtmlHtmlFile(string rawHtmlFilePath, string content)
        {
            _htmlFileByWord = string.Format("{0}.html", rawHtmlFilePath);

            // No extension is added here; the final file is named by the document name alone
            // inside the storage folder.
            var finalFileName = Path.Combine(BankrupsyPathHelper.GetGalririxFaUserStoragePath(), _fileName);

            File.WriteAllText(rawHtmlFilePath, OverrideImageTag(content), Encoding.UTF8);

            Application wordApplication = null;
            Document document = null;
            try
            {
                wordApplication = new ApplicationClass { Visible = true };

                document = wordApplication.Documents.Open(rawHtmlFilePath);
                document.SaveAs(_htmlFileByWord, WdSaveFormat.wdFormatHTML);

                // rawHtmlFilePath is absolute, so Path.Combine returns it plus .files and drops
                // the temp prefix. The manifest is passed _fileName + .html, so its MainFile link
                // becomes Name-123.html.html, the file Word just saved.
                WriteToFileListXml(Path.Combine(GetTempFolderPath(), string.Format("{0}.files", rawHtmlFilePath)), _fileName + ".html");

                document.SaveAs(finalFileName, WdSaveFormat.wdFormatDocument);
            }
            catch (COMException e)
            {
                log.DebugFormat("{0}", e.Message);
                return;
            }
            finally
            {
                // The COM objects are released only when both were created.
                if (wordApplication != null && document != null)
                {
                    Marshal.ReleaseComObject(document);
                    Marshal.ReleaseComObject(wordApplication);
                }

                wordApplication = null;
            }
        }

        private static string GetTempFolderPath()
        {
            return Path.GetTempPath();
        }

        #region Files path formatting functions

        //For fullname of file
        private static string NameStringReplaser(string namePart)
        {
            // Builds the name from matches only. For example "Ab-c d_1" gives "Abcd_1", and a name
            // with no allowed characters gives an empty string.
            var result = string.Empty;

            // Keeps only letters (Ё/ё included), digits and _.
            var regex = new Regex(@"[0-9А-яЁёA-Za-z_]");
            result = regex.Matches(namePart).Cast<Match>().Aggregate(result, (current, m) => current + m.Value);

            return result;
        }

        //For HTML + DOC generate
        private static string GetDocumentName(string namePart)
        {
            // Result is the sanitized name, a hyphen, then the current UTC ticks, so repeated
            // saves of one analysis get distinct names unless two fall in the same tick. An empty
            // sanitized name gives "-<ticks>".
            var ticks = DateTime.UtcNow.Ticks;

            return string.Format("{0}-{1}", NameStringReplaser(namePart), ticks);
        }
        #endregion

        /// <summary>
        /// Opens an existing document in a visible Word window and saves a Word-format copy under
        /// fileName in the storage folder. Any exception is printed to the console and not
        /// rethrown.
        /// </summary>
        private static void OpenInWord(string documentDocPath, string fileName)
        {
            Application wordApplication = null;
            Document document = null;
            try
            {
                wordApplication = new ApplicationClass() {Visible = true};
                document = wordApplication.Documents.Open(documentDocPath);
                document.SaveAs(Path.Combine(BankrupsyPathHelper.GetGalririxFaUserStoragePath(), fileName), WdSaveFormat.wdFormatDocument);
            }
            catch (Exception e)
            {
                Console.WriteLine(e);
            }
            finally
            {
                if (document != null)
                {
                    Marshal.ReleaseComObject(document);
                }
                if (wordApplication != null)
                {
                    Marshal.ReleaseComObject(wordApplication);
                }
            }
            wordApplication = null;
        }
    }
}
