using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Web.Script.Serialization;
using GALRIRIX.AMANG.UI.SBankrupsy;
using GALRIRIX.BLL;
using GALRIRIX.UIKernel;
using Xunit;

namespace GALRIRIX.AMANG.Tests
{
    // The conclusion report of 001 on a financial analysis read from the database.
    [Collection("FA")]
    public class ReportTests
    {
        private static readonly JavaScriptSerializer Json = new JavaScriptSerializer();

        private static CFinAnalysis SetUp(string savedJson = null)
        {
            TestEnv.Ready();
            var facade = Home.Instance.FinAnalizFacade;
            var fa = facade.Get(TestEnv.FaId);
            fa.BankrupsyJson = savedJson;
            facade.Save(fa);
            BankrupsyDataBridge.CFinAnalysis = fa;
            BankrupsyDataBridge.Periods = facade.GetPeriods(fa);
            BankrupsyDataBridge.FavVariables = new FinAnalysisVariables
            {
                Manager = "Иванов И. И.", TemporaryManagerApprovedDate = new DateTime(2023, 3, 1), TemporaryManagerApprovedNumber = "А40-1/2023",
                Sro = "СРО", SroPlace = "адрес СРО", ArbitrationCourtName = "АС г. Москвы", ArbitrationCourtPlace = "адрес суда",
                ArbitrationCourtNumber = "А40-1/2023", Place = "г. Москва", Date = new DateTime(2024, 2, 1)
            };
            return fa;
        }

        [Fact]
        public void FeelModel_BuildsTheReportFromTheStoredAnalysis()
        {
            SetUp();
            var json = BankrupsyDataBridge.FeelModel();
            var model = Json.Deserialize<Dictionary<string, object>>(json);

            Assert.Equal(json, BankrupsyDataBridge.ReportContent);
            Assert.Equal("7701234567", Section(model, "Должник")["ИНН"]);
            Assert.Equal("адрес суда", Section(model, "Суд")["Адрес"]);
            Assert.Equal("01.01.2021", Section(model, "ПериодИсследования")["Начало"]);
            var periods = ((System.Collections.IEnumerable)model["ЕдиничныйПериод"]).Cast<Dictionary<string, object>>().ToList();
            Assert.Equal(new[] { "2021", "2022", "2023" }, periods.Select(p => (string)p["ОтчетнаяДата"]));
            var last = periods.Last();
            // 2023: cash 120 + investments 100 over current obligations 5400 − reserves 100
            Assert.Equal(0.04m, Convert.ToDecimal(last["КАБЛ"]));
            Assert.Equal(0.53m, Convert.ToDecimal(last["КТЛ"]));
            Assert.Equal(1.12m, Convert.ToDecimal(last["ПОД"]));
            Assert.Equal(5.68m, Convert.ToDecimal(last["СПТО"]));
            Assert.Equal(-1, Section(model, "ПризнакиПред")["key"]);
        }

        private static Dictionary<string, object> Section(Dictionary<string, object> model, string key) => (Dictionary<string, object>)model[key];

        [Fact]
        public void FeelModel_KeepsTheSavedConclusionsAndDeals()
        {
            var saved = "{\"ПризнакиПред\":{\"key\":2,\"val\":\"есть\"},\"ПризнакиФикт\":{\"key\":0,\"val\":\"нет\"}," +
                        "\"Сделки\":[{\"КраткийКоммент\":\"займ\"}],\"Задолженность\":1}";
            SetUp(saved);
            var model = Json.Deserialize<Dictionary<string, object>>(BankrupsyDataBridge.FeelModel());

            Assert.Equal(2, Section(model, "ПризнакиПред")["key"]);
            Assert.Equal("нет", Section(model, "ПризнакиФикт")["val"]);
            Assert.Equal("займ", ((System.Collections.IEnumerable)model["Сделки"]).Cast<Dictionary<string, object>>().Single()["КраткийКоммент"]);
            Assert.Equal(26800m, Convert.ToDecimal(model["Задолженность"]));
        }

        [Fact]
        public void HtmlBridge_ServesTheModel_KeepsPageContent_AndSavesTheReport()
        {
            var fa = SetUp();
            var json = BankrupsyDataBridge.FeelModel();
            var bridge = new HtmlBridge(json, fa);
            Assert.Equal(json, bridge.GetContent());

            var edited = json.Replace("\"key\":-1", "\"key\":1");
            bridge.SetContent(edited);
            Assert.Equal(edited, bridge.ReportContent);
            bridge.SaveReportToDb(edited);
            Assert.Equal(edited, Home.Instance.FinAnalizFacade.Get(fa.Id).BankrupsyJson);
        }

        [Fact]
        public void SaveReportToDb_OfAnUnknownAnalysis_KeepsTheJsonInMemoryOnly()
        {
            SetUp();
            var ghost = new CFinAnalysis { Id = Guid.NewGuid(), Name = "нет в базе" };
            BankrupsyDataBridge.CFinAnalysis = ghost;
            new HtmlBridge("{}", ghost).SaveReportToDb("{\"a\":1}");

            Assert.Equal("{\"a\":1}", ghost.BankrupsyJson);
            Assert.Null(Home.Instance.FinAnalizFacade.Get(ghost.Id));
        }

        [Fact]
        public void SetReportToDb_OfAnUnknownAnalysis_TellsTheCaller()
        {
            SetUp();
            BankrupsyDataBridge.CFinAnalysis = new CFinAnalysis { Id = Guid.NewGuid(), Name = "нет в базе" };
            Assert.Throws<InvalidOperationException>(() => BankrupsyDataBridge.SetReportToDb("{\"a\":1}"));
        }

        [Fact]
        public void GenerateReportContent_WritesAWordDocumentToTheStorageFolder()
        {
            var fa = SetUp();
            var store = BankrupsyPathHelper.GetGalririxFaUserStoragePath();
            var before = Directory.GetFiles(store);
            new HtmlBridge("{}", fa).GenerateReportContent("<html><body><p>Заключение</p><img id=\"gma\" /><img id=\"prirost\" /></body></html>");

            var doc = Directory.GetFiles(store).Except(before).Single();
            Assert.StartsWith("АнализОООРомашка20212023-", Path.GetFileName(doc));
            var filelist = Path.Combine(Path.GetTempPath(), Path.GetFileName(doc) + ".html.files", "filelist.xml");
            var manifest = File.ReadAllText(filelist);
            Assert.Contains("<o:MainFile HRef=\"../" + Path.GetFileName(doc) + ".html.html\"/>", manifest);
            Assert.EndsWith("</xml>", manifest.TrimEnd());
        }
    }
}
