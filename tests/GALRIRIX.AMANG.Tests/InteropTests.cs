using System;
using System.Collections.Generic;
using System.IO;
using System.Web.Script.Serialization;
using GALRIRIX.AMANG.UI.SBankrupsy;
using Interop.Services;
using Interopt.Services.Master;
using Xunit;

namespace GALRIRIX.AMANG.Tests
{
    // The master bridge, the Rosstat client and the page paths.
    [Collection("FA")]
    public class InteropTests
    {
        public InteropTests() => TestEnv.Ready();

        [Fact]
        public void StartCreationProcess_LoadsObjectsAndBalances_AndSignalsStartAndEnd()
        {
            var seen = new List<string>();
            MasterScriptingContext.DataFeedHasStarted started = (s, a) => seen.Add("started");
            MasterScriptingContext.DataFeedHasCompleeted completed = (s, a) => seen.Add("completed");
            MasterScriptingContext.MassObjectsHasImported objects = (s, a) => seen.Add("objects " + a.GartaroObjects.Count);
            MasterScriptingContext.OnDataFeedProcessStartedEvent += started;
            MasterScriptingContext.OnDataFeedHasCompleeted += completed;
            MasterScriptingContext.OnGartaroObjecthasImportedEvent += objects;
            try
            {
                var last = new MasterScriptingContext().StartCreationProcess("7701234567");

                Assert.Equal(new[] { "started", "objects 2", "completed" }, seen);
                Assert.Contains("\"Date\":\"2023\"", last);
                var model = new MasterScriptingContext().getModelForApplication();
                Assert.Contains("\"Date\":\"2022\"", model);
                Assert.Contains("\"Relation\":\"учредитель\"", model);
                Assert.Equal("Найдены связанные объекты: 2", MasterScriptingContext.Statuses["Объекты км"].Title);
            }
            finally
            {
                MasterScriptingContext.OnDataFeedProcessStartedEvent -= started;
                MasterScriptingContext.OnDataFeedHasCompleeted -= completed;
                MasterScriptingContext.OnGartaroObjecthasImportedEvent -= objects;
            }
        }

        [Fact]
        public void StartCreationProcess_WithoutSubscribersOrData_ReturnsEmpty()
        {
            Assert.Equal("", new MasterScriptingContext().StartCreationProcess("0000000000"));
        }

        [Fact]
        public void PageEditsTheCounterparty_AndRunsRequests()
        {
            var master = new MasterScriptingContext();
            MasterScriptingContext.Counterparty.BalancesByDate = new List<GALRIRIX.FA.Interop.Services.Master.Models.BalancesByDateModel>
                { new GALRIRIX.FA.Interop.Services.Master.Models.BalancesByDateModel { Date = "2023" } };
            master.UpdateCurrentCounterparyPackage("{\"Inn\":\"7701234567\",\"BalancesByDate\":[]}");
            master.saveFieldAsPackageByPropExternal("ООО \"Ромашка\"", "Name");
            master.saveFieldAsPackageByPropExternal("x", "NoSuchField");

            var model = new JavaScriptSerializer().Deserialize<Dictionary<string, object>>(master.getModelForApplication());
            Assert.Equal("ООО \"Ромашка\"", model["Name"]);
            Assert.Single(MasterScriptingContext.Counterparty.BalancesByDate);
            Assert.Contains("1027700000001", master.makeRequestExternal("egrul", "{\"inn\":\"7701234567\"}"));
            Assert.Equal("", master.makeRequestExternal("no-such-type", "{}"));
        }

        [Fact]
        public void ApiController_ReadsStatementsAndIndustryAverages()
        {
            Assert.Contains("\"balances\"", new ApiController("7701234567").GetResponse());
            var averages = new JavaScriptSerializer().Deserialize<Dictionary<string, object>>(
                new ApiController("7701234567").GetAveragesRequest("7701234567", "46.90"));
            Assert.Equal(2, averages["count"]);
            // latest 1500 of the two companies with OKVED 46.90: (5400 + 1000) / 2
            Assert.Equal(3200m, Convert.ToDecimal(((Dictionary<string, object>)averages["values"])["1500"]));
        }

        [Fact]
        public void SectionPages_LieUnderTheAssemblyHtmlFolder()
        {
            var html = Path.Combine(Path.GetDirectoryName(typeof(InteropPathHelper).Assembly.Location), "html");
            Assert.Equal(Path.Combine(html, "Master", "index.html"), InteropPathHelper.GetMasterIndexPath());
            Assert.Equal(Path.Combine(html, "ReportGenerator", "index.doc.html"), InteropPathHelper.GetReportIndexPath());
            Assert.Equal(Path.Combine(html, "Registration", "registration", "index.html"), InteropPathHelper.GetRegistrationIndexPath());
            Assert.Equal(Path.Combine(html, "Bankrupsy", "index-fa.html"), BankrupsyPathHelper.GetFaIndexPath());
            Assert.True(File.Exists(InteropPathHelper.GetImageFilesPath()["gmat"]));
        }
    }
}
