using System;
using System.Collections.Generic;
using System.IO;
using GALRIRIX.BLL;
using GALRIRIX.FA.Interop.Services.ReportGenerator;
using GALRIRIX.FA.Interop.Services.ReportGenerator.Models;
using GALRIRIX.ReportGeneration;
using Interop.Services.Deals.ReportGenerator;
using PdfSharp.Pdf.IO;
using Xunit;
using ReportContext = Interop.Services.ReportScriptingContext.ReportScriptingContext;

namespace GALRIRIX.AMANG.Tests
{
    // The main report page and the Trial/Pro document writers.
    [Collection("FA")]
    public class ReportPageTests
    {
        public ReportPageTests() => TestEnv.Ready();

        [Fact]
        public void ReportPage_TrialSaver_WritesAWatermarkedEncryptedPdf_AndOpensIt()
        {
            var context = new ReportContext("{\"a\":1}");
            Assert.Equal("{\"a\":1}", context.GetContentForMainReport());
            Assert.False(context.IsHasTechSupport());
            Assert.NotEqual(PRODUCT_TYPES.STANDART, Home.PROGRAM_TYPE);

            var name = FileUtils.FixedFileName("Отчет_" + DateTime.Now, "_");
            var saver = new TrialSaver();
            saver.Precounstruct(Path.Combine(TestEnv.Work, name + "_files"), TestEnv.Work, name, name + "_files", "{}",
                new List<DiagrammImage> { new DiagrammImage { id = "c1", data = "data:image/png;base64," + Png() } },
                "<html><body><p>Отчет</p><img id=\"c1\" /></body></html>");
            Assert.True(File.Exists(Path.Combine(TestEnv.Work, name + "_files", "c1.png")));
            saver.SaveReport(ReportTypes.Annotation);

            var pdf = TestEnv.Opened("Анализ_контрагентов_Аннотация_Отчет");
            Assert.EndsWith("_enc.pdf", pdf);
            Assert.Throws<PdfReaderException>(() => PdfReader.Open(pdf, PdfDocumentOpenMode.Modify));
            using (var doc = PdfReader.Open(pdf, PdfDocumentOpenMode.Import))
                Assert.True(doc.PageCount > 0);
        }

        [Fact]
        public void ProDocumentWriter_SavesADocInTheUserStorage()
        {
            new ProDocumentWriter("<html><head><style></style></head><body><img id=\"gma\" /><img id=\"prirost\" /></body></html>",
                "Ёлка, ООО", ReportType.BankrupsyCheck).GenerateReport();

            var doc = TestEnv.Opened("Заключение_о_сделках_");
            Assert.Equal(FaSettings.Settings.Instance.USPATH, Path.GetDirectoryName(doc));
            Assert.StartsWith("Заключение_о_сделках_ЁлкаООО-", Path.GetFileName(doc));
        }

        private static string Png()
        {
            using (var bmp = new System.Drawing.Bitmap(4, 4))
            using (var ms = new MemoryStream())
            {
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                return Convert.ToBase64String(ms.ToArray());
            }
        }
    }
}
