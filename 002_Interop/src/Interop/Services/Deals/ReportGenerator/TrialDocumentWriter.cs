/*
 * Produces the trial variant of the report as a protected PDF. A watermark image path is fetched
 * first. If the installed Office passes the version check, Word opens the extensionless HTML,
 * saves it as PDF beside it and closes without saving, and the source HTML is deleted. PdfUtils
 * then watermarks and encrypts the PDF, and that path is returned. On a failed check or any
 * exception the method returns an empty string, which OpenFile skips; exceptions are only logged
 * at debug level and not rethrown.
 */
using System;
using System.Linq;
using Word = Microsoft.Office.Interop.Word;
using Marshal = GALRIRIX.AMANG.UI.SBankrupsy.Marshal;
using System.IO;
using System.Runtime.InteropServices;
using GALRIRIX.BLL;
using GALRIRIX.ReportGeneration.Utils;

namespace Interop.Services.Deals.ReportGenerator
{
    public class TrialDocumentWriter : BaseDocumentWriter
    {
        public override string CreateOutputhDocument()
        {
            var outputPath = string.Empty;
            var wtrMarkFilePath = ImageUtils.GetWatermarkPath();
            Word.Application application = null;
            Word.Document document = null;
            object missing = Type.Missing;

            try
            {
                var outputFilePath = string.Concat(this.OutputFilePath, ".pdf");
                Word.ApplicationClass app = new Word.ApplicationClass();
                app.Visible = false;
                application = app;

                // Nothing is converted when the check fails, but Word is still quit and released
                // below.
                if (OfficeUtils.CheckOfficeVersionUsingCom(application))
                {
                    application.Options.ConfirmConversions = false;
                    Word.Documents documents = application.Documents;
                    object path = OutputFilePath;
                    document = documents.Open(ref path, ref missing, ref missing, ref missing, ref missing,
                        ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing);

                    object pathOfOutputFile = outputFilePath;
                    object pdfFormat = Word.WdSaveFormat.wdFormatPDF;
                    document.SaveAs(ref pathOfOutputFile, ref pdfFormat, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing, ref missing);

                    object saveChanges = false;
                    document.Close(ref saveChanges, ref missing, ref missing);

                    if (File.Exists(OutputFilePath))
                    {
                        File.Delete(OutputFilePath);
                    }

                    // The watermark is applied first and its result is encrypted, so outputPath is
                    // the encrypted file's path, not the "<temp>\X.pdf" passed in.
                    outputPath = PdfUtils.EncryptPdfAndGetPath(PdfUtils.GetWattermarkedPdfPath(outputFilePath, wtrMarkFilePath));
                }
            }
            catch (Exception ex)
            {
                this.log.DebugFormat("Ошибка при формировании документа {0}", ex.Message);
            }
            finally
            {
                if (application != null)
                {
                    application.Quit(ref missing, ref missing, ref missing);
                    if (document != null) Marshal.ReleaseComObject(document);
                    Marshal.ReleaseComObject(application);
                }
                application = null;
            }

            GC.Collect();
            GC.WaitForPendingFinalizers();
            // The watermark image is deleted after Word is released, whether or not the conversion
            // ran.
            ImageUtils.DeleteWatermarkImageAfterGeneration(wtrMarkFilePath);
            return outputPath;
        }

        public TrialDocumentWriter(string content, string documenName, ReportType reportType) : base(content, documenName, reportType)
        {
        }
    }
}
