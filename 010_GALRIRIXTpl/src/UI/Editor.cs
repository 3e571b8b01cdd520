/*
 * Lets the user edit a package's template in an external program and see the current test case's
 * result. It opens the template file and watches it for writes; each write backs up the package,
 * reloads the template and regenerates the result into a ".edit" file beside the result path,
 * which is then opened too. A timer keeps trying to find and resize the external template and
 * result windows until each attempt succeeds, and it polls the watcher. The current test case's
 * parameters are shown as a tree whose nodes keep their prefix and parameter, so labels can be
 * rebuilt without rebuilding the tree. DataLoad must run before the form loads, since the load
 * handler and every operation read the package.
 */
using System;
using GALRIRIX.Tpl.Fragment;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace GALRIRIX.Tpl.UI
{
    public partial class Editor : Form
    {
        /// <summary>
        /// Kept in each tree node's Tag so that RebuildTreeTextes can recompute the label from the
        /// original prefix (field name or padded index) and parameter.
        /// </summary>
        internal class PrefixedParameter
        {
            private string m_Prefix;
            private IParameter m_Parameter;

            internal string Prefix { get { return m_Prefix; } set { m_Prefix = value; } }
            internal IParameter Parameter { get { return m_Parameter; } set { m_Parameter = value; } }
        }

        //- данные
        private IPackage m_Package;
        /// <summary>
        /// Null when the package has no default test case; result, caption and tree operations
        /// check for this and then do nothing.
        /// </summary>
        private ITestCase m_CurrentTestCase;
        /// <summary>
        /// Stays null until OpenTemplate runs; a new watcher is created on every OpenTemplate call.
        /// </summary>
        private FileWriteWatcher m_FileWriteWatcher = null;
        /// <summary>
        /// True from the start and set again by OpenTemplate; the timer clears it only once the
        /// template window has been found and resized.
        /// </summary>
        private bool m_DoOpenTemplate = true;
        /// <summary>
        /// Set after each result generation and cleared by the timer once the result window has
        /// been resized.
        /// </summary>
        private bool m_DoOpenCurrentTestCaseResult = false;
        /// <summary>
        /// Chooses the label format for terminal values: "name : value" when true, "value ( name )"
        /// when false.
        /// </summary>
        private bool m_ShowFieldNameFirst = true;
        /// <summary>
        /// Chooses the writer that generates the result, so changing it requires regeneration.
        /// </summary>
        private bool m_ColorizeResultMarkers = true;

        //- инти
        public Editor()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Takes the package's default test case as the current one, so the caption and tree
        /// describe it; the menu check marks are synced to the field defaults.
        /// </summary>
        public void DataLoad(IPackage package)
        {
            m_Package = package;
            m_CurrentTestCase = m_Package.TestCases.Default;

            //-
            Text = package.Name;
            UpdateParameterText();
            miShowFieldNameFirst.Checked = m_ShowFieldNameFirst;
            miColorizeResultMarkers.Checked = m_ColorizeResultMarkers;
            BuildParametersTree();
        }

        //- операции

        #region внутренние

        private void Editor_Load(object sender, EventArgs e)
        {
            // A backup is made before the template is opened, so a copy exists before any external
            // edit.
            IPackageMembers.SafeMakeBackup(m_Package);
            //
            OpenTemplate();
        }
        /// <summary>
        /// Each tick retries any pending window resize and then polls the file watcher, which is
        /// what raises FileWasChanged.
        /// </summary>
        private void timer_Tick(object sender, EventArgs e)
        {
            //- это позволяет показать файл чуть быстрее, чем если бы это делалось при закрытии dialog-ов
            //  а также перед этим изменить размеры окна с шаблоном и с результатом (нужно было сворачивать главное окно)
            if (m_DoOpenTemplate)
            {
                // TuneTemplate returns false while the window is not found, so the flag stays set
                // and the next tick tries again.
                if (TuneTemplate()) m_DoOpenTemplate = false;
            }
            if (m_DoOpenCurrentTestCaseResult)
            {
                if (TuneResult()) m_DoOpenCurrentTestCaseResult = false;
            }

            //
            if (null != m_FileWriteWatcher) m_FileWriteWatcher.SafeUpdate();
        }

        #endregion

        #region реализация

        private void bMainMenu_Click(object sender, EventArgs e)
        {
            // Shows the context menu directly below the button's bottom-left corner.
            cmsMainMenu.Show(bMainMenu, new System.Drawing.Point(0, bMainMenu.Height));
        }
        private void miOpenTemplate_Click(object sender, EventArgs e)
        {
            OpenTemplate();
        }
        
        //---
        private void m_FileWriteWatcher_FileWasChanged(object sender, EventArgs e)
        {
            // Every write to the template gives a new backup and a full reload and regeneration of
            // the result.
            IPackageMembers.SafeMakeBackup(m_Package);
            ReGenerateAndOpenCurrentTestCaseResult();
        }

        private void bTemplate_Click(object sender, EventArgs e)
        {
            // If the window exists it is only resized; if a resize is still pending the timer will
            // handle it; only otherwise is the file reopened.
            if (TuneTemplate()) return;
            if (m_DoOpenTemplate) return;
            OpenTemplate();
        }
        private void bResult_Click(object sender, EventArgs e)
        {
            // Same order as for the template: resize if found, wait if pending, otherwise generate
            // and open a new result.
            if (TuneResult() ) return;
            if (m_DoOpenCurrentTestCaseResult) return;
            GenerateAndOpenCurrentTestCaseResult();
        }

        private void miShowFieldNameFirst_Click(object sender, EventArgs e)
        {
            // Only the label format changes, so the existing nodes are relabeled in place.
            m_ShowFieldNameFirst = !m_ShowFieldNameFirst;
            miShowFieldNameFirst.Checked = m_ShowFieldNameFirst;
            RebuildTreeTextes();
        }
        private void miColorizeTemplateMarkers_Click(object sender, EventArgs e)
        {
            ColorizeTemplateMarkers();
        }
        private void miColorizeResultMarkers_Click(object sender, EventArgs e)
        {
            m_ColorizeResultMarkers = !m_ColorizeResultMarkers;
            miColorizeResultMarkers.Checked = m_ColorizeResultMarkers;
            // The writer is chosen from this flag during generation, so the result must be
            // regenerated to reflect it.
            ReGenerateAndOpenCurrentTestCaseResult();
        }

        private void miChangeLog_Click(object sender, EventArgs e)
        {
            ChangeLog form = new ChangeLog();
            form.DataLoad(m_Package);
            form.ShowDialog(this);
        }
        private void miTestCases_Click(object sender, EventArgs e)
        {
            // false only opens the test case dialog; true makes it run all tests on load.
            OpenTests_RunThem(false);
        }
        private void miRunAllTestes_Click(object sender, EventArgs e)
        {
            OpenTests_RunThem(true);
        }
        #endregion

        #region приватные

        private void UpdateParameterText()
        {
            // When there is no current test case the caption keeps its previous text.
            if (null != m_CurrentTestCase) lParameters.Text = m_CurrentTestCase.Name + ":";
        }
        private void OpenTemplate()
        {
            // The watcher is created after the file is opened, so it tracks writes made by the
            // external editor.
            Applicator.OpenFile(m_Package.FilePath);
            m_FileWriteWatcher = new FileWriteWatcher(m_Package.FilePath);
            m_FileWriteWatcher.FileWasChanged += new EventHandler(m_FileWriteWatcher_FileWasChanged);
            //
            m_DoOpenTemplate = true;
        }
        private bool TuneTemplate()
        {
            string windowText = System.IO.Path.GetFileName(m_Package.FilePath);
            // The template window is resized to this form's width and a height of 900.
            return WinHelper.FindAndResizeWindowForFile(windowText, this.Size.Width, 900);
        }
        private bool TuneResult()
        {
            if (null == m_CurrentTestCase) return false;
            // The result window is looked up by the name of the ".edit" file, not by the result
            // path itself.
            string windowText = System.IO.Path.GetFileName(PrepareResultFileToOpen(m_CurrentTestCase.ResultPath));
            return WinHelper.FindAndResizeWindowForFile(windowText);
        }

        private void ColorizeTemplateMarkers()
        {
            string windowText = System.IO.Path.GetFileName(m_Package.FilePath);
            // The external window is closed first because the template file is replaced below.
            WinHelper.FindAndCloseWindowForFile(windowText);
            //
            IPackageMembers.SafeMakeBackup(m_Package);
            string tpl_old = File.ReadAllText(m_Package.FilePath);
            //
            string new_file = m_Package.FilePath + ".new";
            // The template is parsed into fragments so that Rtf.Colorize can mark them while
            // writing a new copy.
            IParser parser = Parser.Create_v0();
            IEnumerable<IFragment> fragments = parser.Parse(tpl_old);
            using (StreamWriter stream = new StreamWriter(new_file))
            {
                Rtf.Colorize(tpl_old, fragments, stream);
            }
            string old_file = m_Package.FilePath + ".old";
            // Swap through temporary names: for "a.rtf" the colored copy is "a.rtf.new" and the
            // original becomes "a.rtf.old", which is deleted once the new copy is in place;
            // File.Move does not overwrite, so "a.rtf.old" must not already exist.
            File.Move(m_Package.FilePath, old_file);
            File.Move(new_file, m_Package.FilePath);
            File.Delete(old_file);
        }
        private void ReGenerateAndOpenCurrentTestCaseResult()
        {
            if (null != m_CurrentTestCase)
            {
                string windowText = System.IO.Path.GetFileName(PrepareResultFileToOpen(m_CurrentTestCase.ResultPath));
                // The result window is closed so the ".edit" file can be written again.
                WinHelper.FindAndCloseWindowForFile(windowText);
                //
                IPackageMembers.ReloadTemplate(m_Package);
                // The template is reloaded first, so m_Package.Content holds the edited text that
                // generation reads.
                GenerateAndOpenCurrentTestCaseResult();
            }
        }
        private void GenerateAndOpenCurrentTestCaseResult()
        {
            if (null != m_CurrentTestCase)
            {
                //- выполнение
                Applicator tpl_applicator = new Applicator();
                tpl_applicator.txtTemplate = m_Package.Content;
                // The parameters are passed both as JSON text and as objects to Apply below.
                tpl_applicator.txtJsonParameters = Parameter.JsonParserStringifier.Instance.Stringify(m_CurrentTestCase.Parameters);
                tpl_applicator.TemplateWriter = (m_ColorizeResultMarkers)? WriterToTemplateRtf_ColorizeMarkers.Instance : WriterToTemplateRtf.Instance;
                tpl_applicator.InitFragmentStack(null);
                // Apply writes to the ".edit" file inside DoSafe; the file is opened afterwards in
                // every case.
                tpl_applicator.DoSafe(delegate
                    {
                        tpl_applicator.Apply(m_CurrentTestCase.Parameters, PrepareResultFileToOpen(m_CurrentTestCase.ResultPath));
                    });

                //- показ
                Applicator.OpenFile(PrepareResultFileToOpen(m_CurrentTestCase.ResultPath));
                //- это позволяет показать файл чуть быстрее, чем если бы это делалось при закрытии dialog-ов
                //  а также перед этим изменить размеры окна с шаблоном и с результатом (нужно было сворачивать главное окно)
                m_DoOpenCurrentTestCaseResult = true;
                // The log dialog is shown modally only when generation produced entries.
                if (0 != tpl_applicator.Log.Count)
                {
                    Log form = new Log();
                    form.DataLoad(tpl_applicator.Log);
                    form.ShowDialog(this);
                }
            }
        }

        private void BuildParametersTree()
        {
            if (null != m_CurrentTestCase)
            {
                // BeginUpdate and EndUpdate suppress redrawing while all nodes are replaced.
                tvParameters.BeginUpdate();
                tvParameters.Nodes.Clear();
                BuildParametersTree(m_CurrentTestCase.Parameters, tvParameters.Nodes);
                tvParameters.EndUpdate();
            }
        }
        private void BuildParametersTree(IParameter par, TreeNodeCollection nodes)
        {
            // Only collections and objects have children; terminals and other types add nothing
            // here.
            GALRIRIX.Tpl.Parameter.ICollection col = par as Tpl.Parameter.ICollection;
            if (null != col) { BuildParametersTree(col, nodes); return; };
            GALRIRIX.Tpl.Parameter.IObject obj = par as Tpl.Parameter.IObject;
            if (null != obj) { BuildParametersTree(obj, nodes); return; };
        }
        private void BuildParametersTree(GALRIRIX.Tpl.Parameter.ICollection collection, TreeNodeCollection nodes)
        {
            int index = 0;
            foreach (IParameter elem in collection)
            {
                // Index padded to width 4: 7 becomes "   7", so labels stay aligned up to 9999
                // elements.
                TreeNode node = BuildParameterTreeNode(index.ToString().PadLeft(4, ' '), elem);
                nodes.Add(node);
                BuildParametersTree(elem, node.Nodes);
                index++;
            }
        }
        private void BuildParametersTree(GALRIRIX.Tpl.Parameter.IObject obj, TreeNodeCollection nodes)
        {
            foreach (KeyValuePair<string, IParameter> kvp in obj)
            {
                // Object members use their key as the prefix.
                TreeNode node = BuildParameterTreeNode(kvp.Key, kvp.Value);
                nodes.Add(node);
                BuildParametersTree(kvp.Value, node.Nodes);
            }
        }
        private TreeNode BuildParameterTreeNode(string prefix, IParameter par)
        {
            return new TreeNode(BuildTreeText(prefix, par))
                {
                    Tag = new PrefixedParameter(){Parameter=par, Prefix=prefix}
                };
        }

        private string BuildTreeText(string prefix, GALRIRIX.Tpl.Parameter.ICollection collection)
        {
            // For example, a collection of 3 under "items" shows "items [ 3 ]".
            return string.Format("{0} [ {1} ]", prefix, collection.Count);
        }
        private string BuildTreeText(string prefix, GALRIRIX.Tpl.Parameter.IObject obj)
        {
            // Doubled braces are escapes, so an object of 2 members under "user" shows "user { 2
            // }".
            return string.Format("{0} {{ {1} }}", prefix, obj.Count);
        }
        private string BuildTreeText(string prefix, GALRIRIX.Tpl.Parameter.ITerminal terminal)
        {
            // For prefix "name" and value "Bob": "name : Bob" when the flag is set, otherwise "Bob
            // ( name )".
            string tpl = (m_ShowFieldNameFirst) ? "{0} : {1}" : "{1} ( {0} )";
            return string.Format(tpl, prefix, terminal.Value);
        }
        private string BuildTreeText(string prefix, IParameter par)
        {
            // Checked in order collection, object, terminal; any other parameter gets only its
            // prefix.
            GALRIRIX.Tpl.Parameter.ICollection col = par as Tpl.Parameter.ICollection;
            if (null != col) return BuildTreeText(prefix, col);
            //
            GALRIRIX.Tpl.Parameter.IObject obj = par as Tpl.Parameter.IObject;
            if (null != obj) return BuildTreeText(prefix, obj);
            //
            GALRIRIX.Tpl.Parameter.ITerminal term = par as Tpl.Parameter.ITerminal;
            if (null != term) return BuildTreeText(prefix, term);

            return prefix;
        }

        private void RebuildTreeTextes(TreeNodeCollection nodes)
        {
            foreach (TreeNode node in nodes)
            {
                // The cast relies on every node having been created by BuildParameterTreeNode.
                PrefixedParameter prefixedPar = (PrefixedParameter)node.Tag;
                node.Text = BuildTreeText(prefixedPar.Prefix, prefixedPar.Parameter);
                RebuildTreeTextes(node.Nodes);
            }
        }
        private void RebuildTreeTextes()
        {
            tvParameters.BeginUpdate();
            RebuildTreeTextes(tvParameters.Nodes);
            tvParameters.EndUpdate();
        }
        private string PrepareResultFileToOpen(string ResultPath)
        {
            string ResultDir = System.IO.Path.GetDirectoryName(ResultPath);
            //
            string ResultFileName = System.IO.Path.GetFileNameWithoutExtension(ResultPath);
            string ResultExt = System.IO.Path.GetExtension(ResultPath);
            // For example, "C:\out\res.rtf" becomes "C:\out\res.edit.rtf", so generation never
            // writes over the result path itself.
            return string.Format("{0}\\{1}.edit{2}", ResultDir, ResultFileName, ResultExt);
        }

        private void OpenTests_RunThem(bool run_tests)
        {
            TestCases form = new TestCases();
            form.RunTestsOnLoad = run_tests;
            form.DataLoad(m_Package);
            // The selection is applied only when the dialog returns OK.
            if (DialogResult.OK == form.ShowDialog(this))
            {
                if (null != m_CurrentTestCase)
                {
                    // The old test case's result window is closed before switching, because its
                    // ".edit" file is not regenerated.
                    string windowText = System.IO.Path.GetFileName(PrepareResultFileToOpen(m_CurrentTestCase.ResultPath));
                    WinHelper.FindAndCloseWindowForFile(windowText);
                }
                //
                m_CurrentTestCase = m_Package.TestCases.Default = form.CurrentTestCase();
                UpdateParameterText();
                BuildParametersTree();
                IPackageMembers.StorePassport(m_Package);
                GenerateAndOpenCurrentTestCaseResult();
            }

        }

        #endregion
    }
}
