using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;

using GALRIRIX.Common;

namespace GALRIRIX.Tpl.UI
{
    /// <summary>
    /// Форма с результатами работы генератора документов. 
    /// </summary>
    public partial class Report : Form
    {
        /// <summary>
        /// Результат генерации печатной формы. 
        /// </summary>
        private Applicator m_Applicator;

        public Report()
        {
            InitializeComponent();

            // The report opens compact, with the developer panel hidden.
            if (!this.DesignMode) HideControls(true);
        }

        /// <summary>
        /// Сокрытие части контроллов, предназначенных для отчёта для разработчиков. 
        /// </summary>
        /// <param name="hide_controls">
        /// Если верно, то контроллы для отчёта для разработчиков прячутся, если ложь,
        /// то показываются. 
        /// </param>
        private void HideControls(bool hide_controls)
        {
            groupBoxReport.Visible = !hide_controls;

            // Each call shifts the controls relative to where they are now, by the group box
            // height (181 px in the designer). Calls must alternate between hiding and showing, or
            // the controls drift.
            int shift_y = hide_controls ? - groupBoxReport.Size.Height : groupBoxReport.Size.Height;
            MoveControl(btnClose, shift_y);
            MoveControl(btnPrepareReport, shift_y);
            MoveControl(cbDoNotShowReport, shift_y);

            // The form grows or shrinks by the same amount so the moved buttons stay inside it.
            this.Size = new Size(this.Size.Width,this.Size.Height + shift_y);
        }

        /// <summary>
        /// Сдвигает контроллы на указанное расстояние по вертикали. 
        /// </summary>
        /// <param name="vertical_shift">
        /// На сколько пикселов смещать контроллы, отрицательные значения сдвигают контроллы вверх. 
        /// </param>
        private void MoveControl(Control ctrl, int vertical_shift)
        {
            ctrl.Location = new Point(ctrl.Location.X, ctrl.Location.Y + vertical_shift);
        }

        /// <summary>
        /// Заполнение формы отчёта. 
        /// </summary>
        /// <param name="applicator">
        /// Результат генерации печатной формы. 
        /// </param>
        public void DataLoad(Applicator applicator)
        {
            m_Applicator = applicator;

            txtTimeStart.Text = applicator.Started.ToLongTimeString();
            txtTimeFinished.Text = applicator.Finished.ToLongTimeString();
            txtParametersSize.Text = applicator.txtJsonParameters.Length.ToString();
            txtTemplateSize.Text = applicator.txtTemplate.Length.ToString();
            linkDocumentPath.Text = applicator.ResultFilePath;

            // An empty log hides the error link, since there is nothing to open.
            if (0 == applicator.Log.Count)
            {
                linkErrors.Visible = false;
                lErrors.Text = "При генерации НЕ зафиксировано ни ошибок ни замечаний";
            }
            else
            {
                linkErrors.Visible = true;

                Russian_numeral numeral = new Russian_numeral("ошибка", "ошибки", "ошибок");
                linkErrors.Text = String.Format("{0} {1}",
                    applicator.Log.Count, numeral.numeral(applicator.Log.Count));
            }
        } //DataLoad

        private void linkDocumentPath_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // m_Applicator is set only in DataLoad, so both link handlers and the save need
            // DataLoad called before the form is shown.
            m_Applicator.OpenGeneratedFile();
        }

        /// <summary>
        /// Подготовить отчёт разработчикам. 
        /// </summary>
        private void btnPrepareReport_Click(object sender, EventArgs e)
        {
            // Whether the panel is visible is the only state of this two-step button: the first
            // press shows the panel and the second press saves.
            if (!groupBoxReport.Visible)
            {
                //Первое нажатие на кнопку подготовки отчёта - показываем панель отчёта. 
                HideControls(false);

                //поставить курсор в текст возле заметок
                this.txtUserNotes.Focus();

                //явно подсказать пользователю, что он нажал на кнопку, но подготовил ещё не всё
                this.btnPrepareReport.Text = "Сохранить отчёт разработчику в виде файла";
            }
            else
            {
                //Второе нажатие на кнопку подготовки отчёта - сохраняем результат.
                SaveFileDialog dlg = new SaveFileDialog();
                // The default name keeps the result file's name with the extension changed, for
                // example "output.rtf" becomes "output.tgr".
                dlg.FileName = Path.GetFileNameWithoutExtension(m_Applicator.ResultFilePath) + ".tgr";

                // Cancelling the dialog saves nothing and leaves the panel open for another try.
                if (DialogResult.OK == dlg.ShowDialog(this))
                {
                    // Part flags: parameters 1, template 2, document 4, errors 8. With all four
                    // checked the value is 15. With none checked it is 0, and the report is still
                    // saved.
                    int include_parts = 0;
                    if (this.cbIncludeDocument.Checked) include_parts |= (int)Applicator.ReportOptions.IncludeDocument;
                    if (this.cbIncludeErrors.Checked) include_parts |= (int)Applicator.ReportOptions.IncludeLog;
                    if (this.cbIncludeParameters.Checked) include_parts |= (int)Applicator.ReportOptions.IncludeParameters;
                    if (this.cbIncludeTemplate.Checked) include_parts |= (int)Applicator.ReportOptions.IncludeTemplate;

                    m_Applicator.SaveReport(dlg.FileName, this.txtUserNotes.Text, include_parts);
                }
            }
        }

        /// <summary>
        /// Закрыть форму.
        /// </summary>
        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void linkErrors_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            Log log = new Log();
            log.DataLoad(m_Applicator.Log);

            log.ShowDialog(this);
        }
    }
}
