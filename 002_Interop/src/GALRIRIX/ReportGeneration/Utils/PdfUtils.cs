using System;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace GALRIRIX.ReportGeneration.Utils
{
    public static class PdfUtils
    {
        /// <summary>Stamps the image over every page, stretched to the page; writes "&lt;name&gt;_wm.pdf" and removes the source.</summary>
        public static string GetWattermarkedPdfPath(string pdfPath, string imagePath)
        {
            var output = Path.Combine(Path.GetDirectoryName(pdfPath), Path.GetFileNameWithoutExtension(pdfPath) + "_wm.pdf");
            using (var document = PdfReader.Open(pdfPath, PdfDocumentOpenMode.Modify))
            using (var image = XImage.FromFile(imagePath))
            {
                foreach (var page in document.Pages)
                    using (var gfx = XGraphics.FromPdfPage(page, XGraphicsPdfPageOptions.Append))
                        gfx.DrawImage(image, 0, 0, page.Width.Point, page.Height.Point);
                document.Save(output);
            }
            File.Delete(pdfPath);
            return output;
        }

        /// <summary>
        /// Encrypts with a random owner password: the PDF opens and prints, but cannot be changed,
        /// copied from or assembled. Writes "&lt;name&gt;_enc.pdf" and removes the source.
        /// </summary>
        public static string EncryptPdfAndGetPath(string pdfPath)
        {
            var output = Path.Combine(Path.GetDirectoryName(pdfPath), Path.GetFileNameWithoutExtension(pdfPath) + "_enc.pdf");
            using (var document = PdfReader.Open(pdfPath, PdfDocumentOpenMode.Modify))
            {
                var security = document.SecuritySettings;
                security.OwnerPassword = Guid.NewGuid().ToString("N");
                security.PermitPrint = true;
                security.PermitModifyDocument = false;
                security.PermitExtractContent = false;
                security.PermitAnnotations = false;
                security.PermitAssembleDocument = false;
                security.PermitFormsFill = false;
                document.Save(output);
            }
            File.Delete(pdfPath);
            return output;
        }
    }
}
