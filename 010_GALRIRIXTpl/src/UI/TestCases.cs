using System;
using System.Windows.Forms;
using System.IO;
using System.Diagnostics;
using Word = Microsoft.Office.Interop.Word;

using GALRIRIX.Tpl;
using GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Test;


namespace GALRIRIX.Tpl.UI
{
    /// <summary>
    /// Диалог предоставляющий возможность провести проверку тестовых примеров не только трансформации, но и других операций тестируемых
    /// </summary>
    public partial class TestCases : Form
    {
        /// <summary>
        /// Создает диалог просмотра и запуска тестовых примеров
        /// </summary>
        public TestCases()
        {
            // The grid stays empty until DataLoad has been called and the form's Load event runs.
            InitializeComponent();
        }

        /// <summary>
        /// Загружает данные по пакету
        /// </summary>
        /// <param name="package">Пакет</param>
        public void DataLoad(IPackage package)
        {
            m_Package = package;
            // The form must be given its data before Show, because TestCases_Load enumerates
            // m_TestCases and reads its Default.
            m_TestCases = m_Package.TestCases;
        }

        IPackage     m_Package;  ///< Пакет содержащий тестовые примеры
        ITestCases   m_TestCases;///< Тестовые примеры из этого пакета

        /// <summary>
        /// Если установлен, то при загрузке окна запускается проверка всех тестовых примеров
        /// </summary>
        public bool RunTestsOnLoad = false;

        /// <summary>
        /// Получает выделенный тестовый пример
        /// </summary>
        /// <returns>Выделенный тестовый пример</returns>
        public ITestCase CurrentTestCase()
        {
            var currentRow = dgvCases.CurrentRow;
            // Returns null when no row is current. Every per-case handler checks for this and then
            // does nothing.
            return currentRow == null ? null : (ITestCase)currentRow.Tag;
        }

        /// <summary>
        /// Закрывает окно тестов при помощи кнопки Закрыть
        /// </summary>
        /// <param name="sender">Элемент управлени - источник события</param>
        /// <param name="e">Параметры события</param>
        private void btnClose_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Закрывает окно тестов, сообщая клиенту о том, что нам нужно выбранное тестовое задание в отредактированном виде (если таковой был выбран в списке)
        /// </summary>
        /// <param name="sender">Элемент управлени - источник события</param>
        /// <param name="e">Параметры события</param>
        private void btnUse_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Выполняет эквивалент запуска команды используйте при помощи кнопки сокращающей выбор тестового задания
        /// </summary>
        /// <param name="sender">Элемент управлени - источник события</param>
        /// <param name="e">Параметры события</param>
        private void dgvCases_DoubleClick(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Загружает данные по всем в окно
        /// </summary>
        /// <param name="sender">Окно оповещатель события</param>
        /// <param name="e">Параметры события</param>
        private void TestCases_Load(object sender, EventArgs e)
        {
            int DefaultIndex = -1;
            foreach (ITestCase Case in m_TestCases)
            {
                // Counts characters of the JSON text, not bytes on disk.
                var dataSize = Parameter.JsonParserStringifier.Instance.Stringify(Case.Parameters).Length;
                // Like the size column, the time is the etalon's: the result kept between checks.
                // With no etalon FileInfo gives a default early date.
                var fi = new FileInfo(Path.Combine(Path.GetDirectoryName(Case.ResultPath), "doc.etalon.rtf"));
                // The values must stay in column order: state, name, parameter size, result size,
                // last write time.
                var rowIndex = dgvCases.Rows.Add(TestMethods.ToReadableString(TestMethods.GetState(m_Package, Case)),
                                               Case.Name,
                                               dataSize,
                                               Case.EtalonResult == null ? 0 : Case.EtalonResult.Length,
                                               fi.LastWriteTime);
                DataGridViewRow row = dgvCases.Rows[rowIndex];
                // The Tag holds the ITestCase. All handlers cast it back from here, so every row
                // must get one.
                row.Tag = Case;
                if(Case == m_TestCases.Default)DefaultIndex = rowIndex;
             
            }
            // Scrolls to the default case and makes it the current, selected row. CurrentTestCase
            // then returns it before the user clicks anything.
            if (DefaultIndex >= 0)
            {
                dgvCases.FirstDisplayedScrollingRowIndex = DefaultIndex;
               dgvCases.Refresh();
                dgvCases.CurrentCell = dgvCases.Rows[DefaultIndex].Cells[0];
                dgvCases.Rows[DefaultIndex].Selected = true;
            }
            if (null != m_TestCases.Default)
                txtCurrentTestCase.Text = m_TestCases.Default.Name;
            // Runs only after every row and its Tag exist, because RunAllTests walks the grid
            // rows.
            if (RunTestsOnLoad) RunAllTests();
        }

        /// <summary>
        /// Проводит проверку выбранного тестового примера и выводит результат проверки
        /// </summary>
        /// <param name="sender">Элемент управлени - источник события</param>
        /// <param name="e">Параметры события</param>
        private void btnTest_Click(object sender, EventArgs e)
        {
            if (null == dgvCases.CurrentRow) return;
            // One progress session wraps one RunTest. RunAllTests opens its own session around the
            // whole loop instead.
            Progress.Start(this, "Проверка тестового случая", "Начинаем..");
            RunTest(dgvCases.CurrentRow);
            Progress.CloseP();
        }

        /// <summary>
        /// Выполняет проверку тестового задания который записан в строку
        /// </summary>
        /// <param name="row">Строка для которой нужно провести проверку</param>
        void RunTest(DataGridViewRow row)
        {
            ITestCase Case = row == null ? null : (ITestCase)row.Tag;
            Progress.ShowMessage("Проверяем результат для тестового набора \"{0}\"", Case.Name);
            string ResultFileName = Path.GetFileName(Case.ResultPath);
            Progress.ShowMessage("Закрываем редактор результата \"{0}\"", ResultFileName);
            // Windows are matched by bare file name, without the directory.
            WinHelper.FindAndCloseWindowForFile(ResultFileName);
            row.Cells[0].Value = TestMethods.ToReadableString(Test.State.Running);
            // The test runs on the UI thread. Update repaints the grid now, so the "running" state
            // shows before DoTest blocks.
            dgvCases.Update();
            Progress.ShowMessage("Начинаем проверку");
            // Messages from the test are passed straight to the progress window.
            var state = TestMethods.DoTest(m_Package, Case, (string msg) => Progress.ShowMessage(msg));
            Progress.ShowMessage("Обновляем статус");
            row.Cells[0].Value = TestMethods.ToReadableString(state);
            dgvCases.Update();
        }

        /// <summary>
        /// Открывает сравнение картинок результата с эталоном
        /// </summary>
        /// <param name="sender">Элемент управлени - источник события</param>
        /// <param name="e">Параметры события</param>
        private void bShowImageDifference_Click(object sender, EventArgs e)
        {
            ITestCase testCase = CurrentTestCase();
            if (null == testCase) return;
            string directory = Path.GetDirectoryName(testCase.ResultPath);
            // Prefers the result's page comparison file and falls back to the etalon one. If
            // neither exists, nothing is opened.
            string source = Path.Combine(directory,"doc.result.icd");
            if (!File.Exists(source))
                source = Path.Combine(directory, "doc.etalon.icd");
            if (File.Exists(source)) 
            {
                // Only a file name is given, so the shell opens it with the program associated
                // with its extension.
                Applicator.OpenFile(source);
            }
        }

        /// <summary>
        /// Проверяет все документы в соответствии с их текущими эталонами
        /// </summary>
        /// <param name="sender">Элемент управления - источник события</param>
        /// <param name="e">Параметры события</param>
        private void bTestAll_Click(object sender, EventArgs e)
        {
            RunAllTests();
        }

        void RunAllTests()
        {
            Progress.Start(this, "Проверка тестовых случаев", "Начинаем..");
            foreach (DataGridViewRow row in dgvCases.Rows)
            {
                RunTest(row);
            }
            Progress.CloseP();
        }

        /// <summary>
        /// Исправляет все тестовые примеры в открытом списке так, чтобы каждый из всех документов считался проверенным
        /// </summary>
        /// <param name="sender">Элемент управления источник события</param>
        /// <param name="e">Параметры события</param>
        private void btnFixAll_Click(object sender, EventArgs e)
        {
            // Unlike btnFix_Click, this replaces every etalon without asking for confirmation.
            foreach (DataGridViewRow row in dgvCases.Rows)
            {
                FixResults(row);
            }
        }

        /// <summary>
        /// Открывает эталон и результат текущего тестового примера для визуального сравнения
        /// </summary>
        /// <param name="sender">Элемент управления - источник события</param>
        /// <param name="e">Параметры события</param>
        private void btnOpenEtalonResult_Click(object sender, EventArgs e)
        {
            DataGridViewRow row = dgvCases.CurrentRow;
            if (null == row) return;
            ITestCase Case = (ITestCase)row.Tag;
            string directory = Path.GetDirectoryName(Case.ResultPath);
            // Each case keeps its etalon as doc.etalon.rtf in the directory of its result, so
            // cases cannot share a directory.
            string EtalonRtfPath = Path.Combine(directory, "doc.etalon.rtf");
            string ResultRtfPath = Case.ResultPath;
            WinHelper.FindAndCloseWindowForFile(Path.GetFileName(ResultRtfPath));
            WinHelper.FindAndCloseWindowForFile(Path.GetFileName(EtalonRtfPath));
            Applicator.OpenFile(EtalonRtfPath);
            Applicator.OpenFile(ResultRtfPath);
            // The timer keeps looking for these windows on each tick until they appear, because
            // they may not exist yet when OpenFile returns.
            m_ResultToOpen = Path.GetFileName(ResultRtfPath);
            m_EtalonToOpen = Path.GetFileName(EtalonRtfPath);
        }

        string m_EtalonToOpen = null, m_ResultToOpen = null;

        /// <summary>
        /// Проверяет переменные m_EtalonToOpen и m_ResultToOpen и если соответствующее окно с файлом открыто пробует затащить его в 
        /// пределы родительского окна
        /// </summary>
        /// <param name="sender">Объект Timer, являющийся источником события</param>
        /// <param name="e">Параметры события, форма не предоставляет дополнительных данных в параметрах</param>
        private void timer_Tick(object sender, EventArgs e)
        {
            if (null != m_ResultToOpen)
            {
                // A name is cleared only after its window was found and resized, so each window is
                // placed once.
                if (WinHelper.FindAndResizeWindowForFile(m_ResultToOpen)) 
                    m_ResultToOpen = null;
            }
            if (null != m_EtalonToOpen)
            {
                if (WinHelper.FindAndResizeWindowForFile(m_EtalonToOpen))
                    m_EtalonToOpen = null;
                
            }
        }

        /// <summary>
        /// Открывает один из файлов rtf для данной строки результат или эталон в обычном Word-е
        /// </summary>
        /// <param name="wordApp">Объект приложения Word</param>
        /// <param name="fileToOpen">Файл, который необходимо открыть</param>
        /// <returns>Открытый в приложении word файл</returns>
        Word.Document OpenFile(Word.Application wordApp, ref object fileToOpen)
        {
            try {
                object False = false;
                object True = true;
                object Missing = Type.Missing;
                // In positional order: ReadOnly = false, AddToRecentFiles = false, Visible = true
                // (12th argument). The other options keep Word's defaults.
                return wordApp.Documents.Open(ref fileToOpen, ref Missing, ref False, ref False, 
                    ref Missing, ref Missing, ref Missing, 
                    ref Missing, ref Missing, ref Missing, ref Missing,
                    ref True, ref Missing, ref Missing, ref Missing, ref  Missing);
            }
            catch (Exception e) {
                // The message includes the whole inner exception text.
                throw new Exception("Failed to open file " + e.ToString());
            }
        }

        /// <summary>
        /// Сравнивает два файла и результат сравнения сохраняет в третий
        /// </summary>
        /// <param name="rtf_etalon_path">Файл с документом-эталоном</param>
        /// <param name="rtf_result_path">Файл с результатом работы</param>
        void CompareFiles(string rtf_etalon_path, string rtf_result_path)
        {
            Word.Application wordApp = null;
            Word.Document doc1 = null, doc2 = null, doc3 = null;

            object True = true;
            object False = false;
            object Missing = Type.Missing;
            // Word's interop methods take their arguments by ref object, so the paths are boxed
            // first.
            object rtf_e_path = rtf_etalon_path;
            object rtf_r_path = rtf_result_path;

            try 
            {
                wordApp = new Word.ApplicationClass();
                // Word stays visible and open after a successful comparison, so the user can
                // inspect the result.
                wordApp.Visible = true;
                // Alerts are turned off so Word shows no modal dialog boxes during opening and
                // comparing.
                wordApp.DisplayAlerts = Word.WdAlertLevel.wdAlertsNone;
                doc1 = OpenFile(wordApp, ref rtf_e_path);
                doc2 = OpenFile(wordApp, ref rtf_r_path);
                if(null!=doc1 && null!=doc2)
                {
                     // The etalon is the original and the result is the revision, compared word by
                     // word. The ten flags turn on comparison of formatting, case, whitespace,
                     // tables, headers, footnotes, text boxes, fields, comments and moves.
                     // Differences are marked in the etalon document.
                     doc3 = wordApp.CompareDocuments(doc1, doc2,
                         Word.WdCompareDestination.wdCompareDestinationOriginal,
                         Word.WdGranularity.wdGranularityWordLevel,
                         true, true, true, true, true, true, true, true, true, true, "", false);
                }
            } catch(Exception e)
            {
                // Missing values leave Word's defaults for the save prompt and the format.
                object Title = System.Reflection.Missing.Value;
                object SaveChanges = System.Reflection.Missing.Value;
                object OriginalFormat = System.Reflection.Missing.Value;
                // Word is quit only if it was created. The error is then raised again with the
                // details.
                if (null != wordApp)
                    wordApp.Quit(ref Title, ref SaveChanges, ref OriginalFormat);
                throw new Exception("Failed to open MS Word Application" + e.ToString());
            }
        }

        /// <summary>
        /// Позволяет увидеть результаты сравнения в виде сравнения уже построенного в Word числом все той же кнопкой сравнить
        /// </summary>
        /// <param name="sender">Кнопочка сравнить</param>
        /// <param name="eargs">Аргументы</param>
        private void btnWordCompare_Click(object sender, EventArgs eargs)
        {
            DataGridViewRow row = dgvCases.CurrentRow;
            if (null == row) return;
            ITestCase Case = (ITestCase)row.Tag;
            string directory = Path.GetDirectoryName(Case.ResultPath);
            string rtf_etalon_path = Path.Combine(directory, "doc.etalon.rtf");
            string rtf_result_path = Case.ResultPath;
            // Every etalon is named doc.etalon.rtf, so this closes any window showing a file with
            // that name.
            WinHelper.FindAndCloseWindowForFile(Path.GetFileName(rtf_result_path));
            WinHelper.FindAndCloseWindowForFile(Path.GetFileName(rtf_etalon_path));
            CompareFiles(rtf_etalon_path, rtf_result_path);
        }
            


        /// <summary>
        /// Запускает TortoiseMerge для текстового сравнения эталона и результата текущего тестового примера
        /// </summary>
        /// <param name="sender">Кнопка проверки сравнения</param>
        /// <param name="e">Параметры события</param>
        private void btnCompareText_Click(object sender, EventArgs e)
        {
            DataGridViewRow row = dgvCases.CurrentRow;
            if (null == row) return;
            ITestCase Case = row == null ? null : (ITestCase)row.Tag;
            string directory = Path.GetDirectoryName(Case.ResultPath);
            string EtalonRtfPath = Path.Combine(directory, "doc.etalon.rtf");
            string ResultRtfPath = Case.ResultPath;
            WinHelper.FindAndCloseWindowForFile(Path.GetFileName(ResultRtfPath));
            WinHelper.FindAndCloseWindowForFile(Path.GetFileName(EtalonRtfPath));
            var process = new Process() 
                              {
                                  StartInfo = 
                                      {   
                                          FileName = "TortoiseMerge", 
                                          Arguments = string.Format("\"{0}\" \"{1}\"", EtalonRtfPath, ResultRtfPath)
                                      }
                              };
            process.Start();
        }

        /// <summary>
        /// Спрашивает у пользователя - действитель но ли он хочет сделать эталоном текущий результат, если да, то вызывает функцию,
        /// которая это делает
        /// </summary>
        /// <param name="sender">Источник события - кнопка</param>
        /// <param name="e">Параметры события</param>
        private void btnFix_Click(object sender, EventArgs e)
        {
            DataGridViewRow row= dgvCases.CurrentRow;
            if (null == row) return;
            const string msg = "Вы действительно хотите использовать текущий вариант применения шаблона в качестве эталонного?";
            // Only the answer Yes replaces the etalon.
            if (DialogResult.Yes == MessageBox.Show(this,
                                                    msg,
                                                    "Тестовый случай применения шаблона",
                                                    MessageBoxButtons.YesNo))
                FixResults(row);
        }

        /// <summary>
        /// Делает результат тестового примера из строки его эталоном и отмечает строку как проверенную
        /// </summary>
        void FixResults(DataGridViewRow row)
        {
            ITestCase Case = (ITestCase)row.Tag;
            TestMethods.FixResults(Case);
            // The row is marked Ok without running the test again.
            row.Cells[0].Value = TestMethods.ToReadableString(Test.State.Ok);
            dgvCases.Update();
        }
    }
}
