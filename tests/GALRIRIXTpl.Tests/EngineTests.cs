using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Packaging;
using System.Linq;
using GALRIRIX;
using GALRIRIX.Tpl;
using GALRIRIX.Tpl.Fragment;
using GALRIRIX.Tpl.Parameter;
using Xunit;
using Object = GALRIRIX.Tpl.Parameter.Object;
using Applicator = GALRIRIX.Tpl.Applicator;

namespace GALRIRIXTpl.Tests
{
    public class EngineTests
    {
        // A function of the host: upper-cases its one argument.
        class Upper : stdFunctions.ACallByValueFunction
        {
            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                return new Terminal(((ITerminal)arguments.Values.Single()).Value.ToString().ToUpper());
            }
        }

        // The sample template with its JSON data gives the shipped etalon.
        [Fact]
        public void RendersRtfTemplateWithJson()
        {
            string tpl = Sample.Copy();
            string dir = Sample.Case1(tpl);
            string result = Path.Combine(dir, "out.rtf");

            var a = new Applicator();
            a.Apply(tpl, Path.Combine(dir, "dat.json.txt"), result);

            Assert.Empty(a.Log);
            Assert.Equal(File.ReadAllText(Path.Combine(dir, "doc.etalon.rtf")), File.ReadAllText(result));
        }

        // Another writer and stripper, a parameter tree built in code and a host function.
        [Fact]
        public void RendersTreeWithPlainWriterAndUserFunction()
        {
            var a = new Applicator();
            a.TemplateWriter = SimpleWriterToTemplate.Instance;
            a.TextStripper = SimpleTextStripper.Instance;
            a.InitFragmentStack();
            a.Functions.AddFunction("Upper", new Upper());
            a.txtTemplate = "To #Upper(Name)#: #Items[#N#,]#.";
            a.Apply(new Object("Name", new Terminal("ivan"), "Items", new Collection(new Object("N", new Terminal(1)), new Object("N", new Terminal(2)))), Path.GetTempFileName());

            Assert.Equal("To IVAN: 1,2,.", a.txtResult);
        }

        // The developer report package holds the parts the flags ask for.
        [Fact]
        public void SavesReportPackage()
        {
            var a = LanguageTests.Render("#Missing#", new Object("A", new Terminal("x")));
            string tgr = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".tgr");

            a.SaveReport(tgr, "notes", (int)(Applicator.ReportOptions.IncludeTemplate | Applicator.ReportOptions.IncludeLog));

            using (var p = Package.Open(tgr, FileMode.Open, FileAccess.Read))
            {
                var parts = p.GetParts().Select(x => x.Uri.ToString()).OrderBy(x => x).ToArray();
                Assert.Equal(new[] { "/report.xml", "/template.rtf" }, parts);
                string report = new StreamReader(p.GetPart(new Uri("/report.xml", UriKind.Relative)).GetStream()).ReadToEnd();
                Assert.Contains("<UserNotes>notes</UserNotes>", report);
                Assert.Contains("<Number>1</Number>", report);
            }
        }

        // The package reads its passport and cases, and a backup is made only for a changed template.
        [Fact]
        public void LoadsPackageAndMakesBackups()
        {
            string tpl = Sample.Copy();
            var package = TemplatePackage.LoadFromFile(tpl);

            Assert.Equal("Письмо кредиторам", package.Name);
            Assert.Equal("case1", ((ITestCases)package.TestCases).Default.Name);
            Assert.Equal("Иванов Иван Иванович", ((ITerminal)((IObject)((ITestCases)package.TestCases).Default.Parameters)["FIO"]).Value);

            package.StorePassport();
            Assert.Equal("Пример шаблона: поля, блок, функции.", Passport.ReadFromXmlFile(Path.Combine(package.BuildPackagePath(), "info.xml")).Description);

            package.SafeMakeBackup();
            package.SafeMakeBackup();
            Assert.Single(package.GetBackups());
            File.AppendAllText(tpl, " ");
            package.SafeMakeBackup();
            Assert.Equal(2, package.GetBackups().Count());
        }
    }
}
