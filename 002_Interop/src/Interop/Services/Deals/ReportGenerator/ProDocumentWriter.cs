/*
 * Produces the full report as a Word document through Word automation. Word opens the
 * extensionless HTML written by the base class and resaves it as Word HTML beside it with a
 * ".html" extension. The file list is then written into the shared "_files" folder and the source
 * file is deleted. Finally the ".html" is reopened and saved in Word document format under the
 * USPATH settings folder. Failures are logged and rethrown to GenerateReport, and Word is quit and
 * its COM objects released either way.
 */
using GALRIRIX.BLL;
using System;
using System.IO;
using Word = Microsoft.Office.Interop.Word;
using Marshal = GALRIRIX.AMANG.UI.SBankrupsy.Marshal;

namespace Interop.Services.Deals.ReportGenerator
{
    public class ProDocumentWriter : BaseDocumentWriter
    {     
        public override string CreateOutputhDocument()
        {
            var outputPath = string.Empty;
            Word.Application application = null;
            Word.Document document = null;
            object missing = Type.Missing;

            try
            {
                var outputFile = string.Concat(this.OutputFilePath, ".html");
                // The document goes to the settings folder under the time-stamped DocumentName.
                // The name Word actually uses is read back from FullName below.
                outputPath = Path.Combine(FaSettings.Settings.Instance.USPATH, this.DocumentName);
                Word.ApplicationClass app = new Word.ApplicationClass();
                app.Visible = false;
                application = app;
                application.Options.ConfirmConversions = false;
                Word.Documents documents = application.Documents;
                object path = OutputFilePath;
                document = documents.Open(ref path, ref missing, ref missing, ref missing, ref missing,
                    ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing);

                object pathOfOutputFile = outputFile;
                object htmlFormat = Word.WdSaveFormat.wdFormatHTML;
                document.SaveAs(ref pathOfOutputFile, ref htmlFormat, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing);


                document.Close(ref missing, ref missing, ref missing);             
                // Runs after the HTML save so that this file list replaces any already in that
                // folder. Its MainFile entry matches outputFile.
                WriteToFileListXml(this.FilesFolderPath, this.DocumentName);
                if (File.Exists(OutputFilePath))
                {
                    File.Delete(OutputFilePath);
                }

                // Marking the Normal template saved keeps Quit from prompting to save changes to
                // it.
                application.NormalTemplate.Saved = true;              
                Word.Documents _documents = application.Documents;
                object htmlPath = outputFile;
                document = _documents.Open(ref htmlPath, ref missing, ref missing, ref missing, ref missing,
                   ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing);

                object docPath = outputPath;
                object docFormat = Word.WdSaveFormat.wdFormatDocument;

                document.SaveAs(ref docPath, ref docFormat, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing,
                     ref missing, ref missing, ref missing);

                // FullName is the path Word actually saved to, including any extension it added,
                // and it is what GenerateReport opens.
                outputPath = document.FullName;

                document.Close(ref missing, ref missing, ref missing);

                // Removing the intermediate HTML leaves only the Word document and the "_files"
                // folder, which GenerateReport deletes afterwards.
                if (File.Exists(outputFile))
                {
                    File.Delete(outputFile);
                }
            }
            catch (Exception ex)
            {
                this.log.ErrorFormat("Ошибка создания документа {0}: {1}", DocumentName, ex.Message);
                throw;
            }
            finally
            {
                if (application != null)
                {
                    // Quit runs even after a failure, so the hidden Word instance does not linger.
                    // By this point document holds the second opened document if both opens
                    // succeeded.
                    application.Quit(ref missing, ref missing, ref missing);
                    if (document != null) Marshal.ReleaseComObject(document);
                    Marshal.ReleaseComObject(application);
                }
                application = null;
            }

            // Forcing a collection and waiting for finalizers lets the released COM wrappers be
            // finalized before the path is returned.
            GC.Collect();
            GC.WaitForPendingFinalizers();
            return outputPath;
        }
        
        public ProDocumentWriter(string content, string documenName, ReportType reportType) : base(content, documenName, reportType)
        {
        }
    }
}
