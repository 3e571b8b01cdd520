using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using GALRIRIX;
using GALRIRIX.Tpl;
using GALRIRIX.Tpl.UI;
using Xunit;
using Applicator = GALRIRIX.Tpl.Applicator;
using Log = GALRIRIX.Tpl.UI.Log;
using TestCases = GALRIRIX.Tpl.UI.TestCases;

namespace GALRIRIXTpl.Tests
{
    // The editor program's windows, under Xvfb, on a copy of the sample package.
    public class FormsTests
    {
        // Files opened "in their program" go to the shell stand-in, which notes them here.
        static readonly string Opened = Path.GetTempFileName();

        public FormsTests()
        {
            string stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"));
            if (!Environment.GetEnvironmentVariable("PATH").StartsWith(stubs))
                Environment.SetEnvironmentVariable("PATH", stubs + "/shell:" + stubs + "/TortoiseMerge:" + Environment.GetEnvironmentVariable("PATH"));
            Environment.SetEnvironmentVariable("SHELL_OPEN_LOG", Opened);
        }

        static void Click(Form form, string handler)
        {
            form.GetType().GetMethod(handler, BindingFlags.Instance | BindingFlags.NonPublic)
                .Invoke(form, new object[] { null, null });
        }

        static T Find<T>(Form form, string name) where T : Control
        {
            return (T)form.Controls.Find(name, true).Single();
        }

        // Closes the next modal dialog of type T once it shows, and gives it to check.
        static void WhenShown<T>(Action<T> check) where T : Form
        {
            var timer = new Timer() { Interval = 50 };
            timer.Tick += delegate
            {
                T dialog = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Modal);
                if (dialog == null) return;
                timer.Stop();
                check(dialog);
                dialog.Close();
            };
            timer.Start();
        }

        static ITestCase Case1(IPackage package)
        {
            return package.TestCases.Default;
        }

        // The editor shows the parameters, opens the template, and regenerates the result on a save.
        [Fact]
        public void EditorShowsTreeAndRegeneratesOnSave()
        {
            string tpl = Sample.Copy();
            var package = TemplatePackage.LoadFromFile(tpl);
            using (var editor = new Editor())
            {
                editor.DataLoad(package);
                var tree = Find<TreeView>(editor, "tvParameters");
                Assert.Equal("FIO : Иванов Иван Иванович", tree.Nodes[0].Text);
                Assert.Equal("Creditors [ 2 ]", tree.Nodes[3].Text);
                Click(editor, "miShowFieldNameFirst_Click");
                Assert.Equal("Иванов Иван Иванович ( FIO )", tree.Nodes[0].Text);

                editor.Show();
                Click(editor, "timer_Tick");

                string edited = Path.Combine(Sample.Case1(tpl), "doc.result.edit.rtf");
                Assert.True(File.Exists(edited));
                Assert.Contains(@": {\cf2 \'31\'32\'35\'30} (", File.ReadAllText(edited));
                Assert.Single(package.GetBackups());
                System.Threading.Thread.Sleep(500);
                Assert.Contains(tpl, File.ReadAllText(Opened));
                Assert.Contains(edited, File.ReadAllText(Opened));
            }
        }

        // The test cases dialog checks the current case, compares result and etalon (Word, text) and fixes the etalon.
        [Fact]
        public void TestCasesChecksAndFixesEtalon()
        {
            var package = TemplatePackage.LoadFromFile(Sample.Copy());
            using (var form = new TestCases())
            {
                form.DataLoad(package);
                form.Show();
                var row = Find<DataGridView>(form, "dgvCases").CurrentRow;
                Assert.Equal("case1", row.Cells[1].Value);
                Assert.Equal(File.GetLastWriteTime(Path.Combine(Sample.Case1(package.FilePath), "doc.etalon.rtf")), row.Cells[4].Value);

                Click(form, "btnTest_Click");
                Assert.Equal("ok", row.Cells[0].Value);

                File.WriteAllText(Case1(package).ResultPath, "new");
                Click(form, "btnWordCompare_Click");
                Click(form, "btnCompareText_Click");
                System.Threading.Thread.Sleep(500);
                Assert.Contains("doc.result.diff", File.ReadAllText(Opened));
                Click(form, "btnFixAll_Click");
                Assert.Equal("new", File.ReadAllText(Path.Combine(Sample.Case1(package.FilePath), "doc.etalon.rtf")));
                Assert.Equal(GALRIRIX.Tpl.Test.State.Ok, package.GetState(Case1(package)));
            }
        }

        // A new case has no etalon yet: the check says so, and fixing makes its result the etalon.
        [Fact]
        public void NewCaseWithoutEtalonIsReportedAndFixed()
        {
            var package = TemplatePackage.LoadFromFile(Sample.Copy());
            string etalon = Path.Combine(Sample.Case1(package.FilePath), "doc.etalon.rtf");
            File.Delete(etalon);
            var messages = new List<string>();

            Assert.Equal(GALRIRIX.Tpl.Test.State.DifferentView, package.DoTest(Case1(package), messages.Add));
            Assert.Contains("Эталон отсутствует ..", messages);
            Case1(package).FixResults();
            Assert.True(File.Exists(etalon));
            Assert.Equal(GALRIRIX.Tpl.Test.State.Ok, package.DoTest(Case1(package), messages.Add));
        }

        // A case the template fails on is reported as errors, by the check and by the state the dialog reads later.
        [Fact]
        public void TemplateErrorsGiveErrorsState()
        {
            var package = TemplatePackage.LoadFromFile(Sample.Copy());
            var case2 = package.TestCases.Single<ITestCase>(c => c.Name == "case2");
            Assert.Equal(GALRIRIX.Tpl.Test.State.Errors, package.DoTest(case2, m => { }));
            Assert.Equal(GALRIRIX.Tpl.Test.State.Errors, package.GetState(case2));
        }

        // The report form counts the errors and opens them in the Log dialog.
        [Fact]
        public void ReportShowsErrorsInLogDialog()
        {
            var a = new Applicator();
            a.txtTemplate = "#A#-#B#";
            a.txtJsonParameters = "{}";
            a.Apply(new GALRIRIX.Tpl.Parameter.Object(), Path.GetTempFileName());
            using (var report = new Report())
            {
                report.DataLoad(a);
                report.Show();
                Assert.Equal("2 ошибки", Find<LinkLabel>(report, "linkErrors").Text);

                int rows = -1;
                WhenShown<Log>(log => rows = Find<DataGridView>(log, "dgvItems").Rows.Count);
                Click(report, "linkErrors_LinkClicked");
                Assert.Equal(2, rows);
            }
        }

        // The change log lists the backups and thins out equal neighbours; the editor takes a restore as a save.
        [Fact]
        public void ChangeLogListsAndStripsBackups()
        {
            var package = TemplatePackage.LoadFromFile(Sample.Copy());
            package.SafeMakeBackup();
            string backups = package.BuildBackupPath();
            File.Copy(Directory.GetFiles(backups).Single(), Path.Combine(backups, "b_copy.rtf"));
            using (var editor = new Editor())
            using (var form = new ChangeLog())
            {
                form.DataLoad(package);
                form.Show();
                Assert.Equal(2, Find<DataGridView>(form, "dgvBackups").Rows.Count);
                Assert.StartsWith("2 резервных копии", Find<Label>(form, "lStatistic").Text);

                Click(form, "btnStrip_Click");
                Assert.Single(Directory.GetFiles(backups));

                editor.DataLoad(package);
                editor.Show();
                Click(editor, "timer_Tick");
                string edited = Path.Combine(Sample.Case1(package.FilePath), "doc.result.edit.rtf");
                File.Delete(edited);
                WhenShown<Form>(box => box.DialogResult = DialogResult.Yes);
                Click(form, "btnRestore_Click");
                Click(editor, "timer_Tick");
                Assert.True(File.Exists(edited));
            }
        }

        // The progress window shows time-stamped messages.
        [Fact]
        public void ProgressShowsMessages()
        {
            Progress.Start(null, "title", "first");
            Progress.ShowMessage("case {0}", "c1");
            var form = Application.OpenForms.OfType<Progress>().Single();
            Assert.Equal("title", form.Text);
            string[] lines = Find<TextBox>(form, "txtLog").Lines;
            Assert.Equal(2, lines.Length);
            Assert.EndsWith("    case c1", lines[1]);
            Progress.CloseP();
            Assert.Empty(Application.OpenForms.OfType<Progress>());
        }

        // A result that differs from its etalon goes on to the page (XPS) comparison,
        // which needs WPF and so stops here under Mono.
        [Fact]
        public void DifferentResultGoesToPageCompare()
        {
            var package = TemplatePackage.LoadFromFile(Sample.Copy());
            package.Content = package.Content.Replace("#FIO#", "#FIO#.");
            var messages = new List<string>();
            Exception pages = Record.Exception(() => package.DoTest(Case1(package), messages.Add));
            Assert.True(pages != null || Type.GetType("Mono.Runtime") == null);
            Assert.Contains("Документы НЕ совпадают..", messages);
            Assert.True(File.Exists(Case1(package).ResultPath));
        }
    }
}
