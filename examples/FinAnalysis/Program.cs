using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Threading;
using GALRIRIX.AMANG.UI.SBankrupsy;
using GALRIRIX.BLL;
using GALRIRIX.FA.Interop.Services.ReportGenerator;
using GALRIRIX.ReportGeneration;
using GALRIRIX.UIKernel;
using Interop.Services;
using Interopt.Services.Master;
using ReportContext = Interop.Services.ReportScriptingContext.ReportScriptingContext;

// Does the report page's part: sets up a financial analysis from the database, then calls the
// bridges the way the page's script does, printing what comes back.
// Run: as the README says (setup-db.sh, then the build and mono command there).
static class Program
{
    static int Main()
    {
        var root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."));
        var server = Process.Start(new ProcessStartInfo("python3", $"\"{Path.Combine(root, "stubs/fa_servers.py")}\" 18765 {Process.GetCurrentProcess().Id}") { UseShellExecute = false });
        for (var i = 0; i < 100; i++, Thread.Sleep(100))
            try { using (new System.Net.Sockets.TcpClient("127.0.0.1", 18765)) break; } catch (System.Net.Sockets.SocketException) { }
        try
        {
            // host setup: %Public% as Windows sets it (storage folders), and the page assets (two chart
            // pictures) the Word writers copy
            if (Environment.GetEnvironmentVariable("Public") == null)
                Environment.SetEnvironmentVariable("Public", Path.Combine(Path.GetTempPath(), "Public"));
            foreach (var section in new[] { "Bankrupsy", "Deals" })
            {
                var images = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "html", section, "css", "images");
                Directory.CreateDirectory(images);
                foreach (var png in new[] { "gmat.png", "prirost.png" })
                    using (var bmp = new System.Drawing.Bitmap(8, 8)) bmp.Save(Path.Combine(images, png));
            }

            // The analysis, its variables and periods, then the report JSON
            var facade = Home.Instance.FinAnalizFacade;
            var fa = facade.Get(new Guid("f0000000-0000-0000-0000-000000000001"));
            BankrupsyDataBridge.CFinAnalysis = fa;
            BankrupsyDataBridge.Periods = facade.GetPeriods(fa);
            BankrupsyDataBridge.FavVariables = new FinAnalysisVariables
            {
                Manager = "Иванов Иван Иванович", TemporaryManagerApprovedDate = new DateTime(2023, 3, 1),
                TemporaryManagerApprovedNumber = "А40-12345/2023", Sro = "СРО АУ «Содружество»", SroPlace = "г. Москва, ул. Тверская, д. 1",
                ArbitrationCourtName = "Арбитражный суд города Москвы", ArbitrationCourtPlace = "г. Москва, ул. Большая Тульская, д. 17",
                ArbitrationCourtNumber = "А40-12345/2023", Place = "г. Москва", Date = new DateTime(2024, 2, 1)
            };
            var json = BankrupsyDataBridge.FeelModel();
            Console.WriteLine("FeelModel: " + json);

            // The report page's bridge
            var bridge = new HtmlBridge(json, fa);
            Console.WriteLine("GetContent == model: " + (bridge.GetContent() == json));
            bridge.Trace("page loaded");
            var edited = json.Replace("\"ПризнакиПред\":{\"key\":-1", "\"ПризнакиПред\":{\"key\":1");
            bridge.SetContent(edited);
            bridge.SaveReportToDb(edited);
            Console.WriteLine("saved JSON in DB: " + (facade.Get(fa.Id).BankrupsyJson == edited));

            // The finished page as a Word document
            bridge.GenerateReportContent("<html><body><h1>Заключение</h1><img id=\"gma\" /><img id=\"prirost\" /></body></html>");
            var store = BankrupsyPathHelper.GetGalririxFaUserStoragePath();
            Console.WriteLine("Word document: " + Directory.GetFiles(store).OrderBy(File.GetLastWriteTimeUtc).LastOrDefault());

            // Counterparty master
            MasterScriptingContext.OnDataFeedProcessStartedEvent += (s, a) => Console.WriteLine("master: started");
            MasterScriptingContext.OnDataFeedHasCompleeted += (s, a) => Console.WriteLine("master: completed");
            MasterScriptingContext.OnGartaroObjecthasImportedEvent += (s, a) => Console.WriteLine("master: objects " + a.GartaroObjects.Count);
            MasterScriptingContext.OnRosstatBalancesFindedEvent += (s, a) => Console.WriteLine("master: balances " + a.BalancesByDate.Count);
            var master = new MasterScriptingContext();
            Console.WriteLine("StartCreationProcess: " + master.StartCreationProcess(fa.Deptor.INN));
            Console.WriteLine("statuses: " + string.Join("; ", MasterScriptingContext.Statuses.Select(p => p.Key + " = " + p.Value.Title)));
            master.saveFieldAsPackageByPropExternal(fa.Deptor.INN, "Inn");
            master.setApplicationState(true);
            Console.WriteLine("getModelForApplication: " + master.getModelForApplication());
            Console.WriteLine("makeRequestExternal(egrul): " + master.makeRequestExternal("egrul", "{\"inn\":\"" + fa.Deptor.INN + "\"}"));

            // Main report page
            var report = new ReportContext(json);
            Console.WriteLine("GetContentForMainReport == model: " + (report.GetContentForMainReport() == json));
            report.pushDiagrammArray("[{\"id\":\"chart1\",\"data\":\"" + Png() + "\"}]");
            Console.WriteLine("IsHasTechSupport: " + report.IsHasTechSupport());
            report.TraceLog("report page loaded");
            Console.WriteLine("product type: " + Home.PROGRAM_TYPE);
            try { Generate(report); }
            catch (FileNotFoundException e) { Console.WriteLine("GenerateMainReport needs WPF: " + e.Message); }
            // what GenerateMainReport's worker does for this product type
            var saver = new TrialSaver();
            var name = FileUtils.FixedFileName("Отчет_" + DateTime.Now, "_");
            saver.Precounstruct(Path.Combine(Path.GetTempPath(), name + "_files"), Path.GetTempPath(), name, name + "_files", json,
                new System.Collections.Generic.List<GALRIRIX.FA.Interop.Services.ReportGenerator.Models.DiagrammImage>
                    { new GALRIRIX.FA.Interop.Services.ReportGenerator.Models.DiagrammImage { id = "chart1", data = Png() } },
                "<html><body><h1>Отчет</h1><img id=\"chart1\" /></body></html>");
            saver.SaveReport(ReportTypes.Report);

            // Rosstat statements and averages
            Console.WriteLine("Rosstat: " + new ApiController(fa.Deptor.INN).GetResponse());
            Console.WriteLine("averages: " + new ApiController(fa.Deptor.INN).GetAveragesRequest(fa.Deptor.INN, "46.90"));

            // Section pages
            Console.WriteLine("pages: " + string.Join(", ", BankrupsyPathHelper.GetFaIndexPath(), InteropPathHelper.GetFaIndexPath(),
                InteropPathHelper.GetMasterIndexPath(), InteropPathHelper.GetReportIndexPath(), InteropPathHelper.GetRegistrationIndexPath()));
            return 0;
        }
        finally
        {
            server.Kill();
        }
    }

    [MethodImpl(MethodImplOptions.NoInlining)]
    static void Generate(ReportContext report) => report.GenerateMainReport("<html><body>Отчет</body></html>", "Отчет", false);

    static string Png()
    {
        using (var bmp = new System.Drawing.Bitmap(4, 4))
        using (var ms = new MemoryStream())
        {
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
            return "data:image/png;base64," + Convert.ToBase64String(ms.ToArray());
        }
    }
}
