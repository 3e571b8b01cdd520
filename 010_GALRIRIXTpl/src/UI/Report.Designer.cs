namespace GALRIRIX.Tpl.UI
{
    partial class Report
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.lTemplateSize = new System.Windows.Forms.Label();
            this.lParametersSize = new System.Windows.Forms.Label();
            this.lTimeStarted = new System.Windows.Forms.Label();
            this.lTimeFinished = new System.Windows.Forms.Label();
            this.txtTemplateSize = new System.Windows.Forms.TextBox();
            this.txtParametersSize = new System.Windows.Forms.TextBox();
            this.txtTimeFinished = new System.Windows.Forms.TextBox();
            this.txtTimeStart = new System.Windows.Forms.TextBox();
            this.lDocumentPath = new System.Windows.Forms.Label();
            this.linkDocumentPath = new System.Windows.Forms.LinkLabel();
            this.lErrors = new System.Windows.Forms.Label();
            this.cbDoNotShowReport = new System.Windows.Forms.CheckBox();
            this.btnClose = new System.Windows.Forms.Button();
            this.linkErrors = new System.Windows.Forms.LinkLabel();
            this.btnPrepareReport = new System.Windows.Forms.Button();
            this.groupBoxReport = new System.Windows.Forms.GroupBox();
            this.cbIncludeErrors = new System.Windows.Forms.CheckBox();
            this.txtUserNotes = new System.Windows.Forms.TextBox();
            this.lUserNotes = new System.Windows.Forms.Label();
            this.cbIncludeDocument = new System.Windows.Forms.CheckBox();
            this.cbIncludeTemplate = new System.Windows.Forms.CheckBox();
            this.cbIncludeParameters = new System.Windows.Forms.CheckBox();
            this.groupBoxReport.SuspendLayout();
            this.SuspendLayout();
            // 
            // lTemplateSize
            // 
            this.lTemplateSize.AutoSize = true;
            this.lTemplateSize.Location = new System.Drawing.Point(12, 9);
            this.lTemplateSize.Name = "lTemplateSize";
            this.lTemplateSize.Size = new System.Drawing.Size(150, 13);
            this.lTemplateSize.TabIndex = 0;
            this.lTemplateSize.Text = "Размер шаблона документа";
            // 
            // lParametersSize
            // 
            this.lParametersSize.AutoSize = true;
            this.lParametersSize.Location = new System.Drawing.Point(12, 32);
            this.lParametersSize.Name = "lParametersSize";
            this.lParametersSize.Size = new System.Drawing.Size(167, 13);
            this.lParametersSize.TabIndex = 1;
            this.lParametersSize.Text = "Размер параметров документа";
            // 
            // lTimeStarted
            // 
            this.lTimeStarted.AutoSize = true;
            this.lTimeStarted.Location = new System.Drawing.Point(297, 9);
            this.lTimeStarted.Name = "lTimeStarted";
            this.lTimeStarted.Size = new System.Drawing.Size(98, 13);
            this.lTimeStarted.TabIndex = 2;
            this.lTimeStarted.Text = "Генерация начата";
            // 
            // lTimeFinished
            // 
            this.lTimeFinished.AutoSize = true;
            this.lTimeFinished.Location = new System.Drawing.Point(297, 32);
            this.lTimeFinished.Name = "lTimeFinished";
            this.lTimeFinished.Size = new System.Drawing.Size(120, 13);
            this.lTimeFinished.TabIndex = 3;
            this.lTimeFinished.Text = "Генерация завершена";
            // 
            // txtTemplateSize
            // 
            this.txtTemplateSize.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtTemplateSize.Location = new System.Drawing.Point(187, 9);
            this.txtTemplateSize.Name = "txtTemplateSize";
            this.txtTemplateSize.ReadOnly = true;
            this.txtTemplateSize.Size = new System.Drawing.Size(100, 13);
            this.txtTemplateSize.TabIndex = 4;
            this.txtTemplateSize.Text = "1234234";
            // 
            // txtParametersSize
            // 
            this.txtParametersSize.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtParametersSize.Location = new System.Drawing.Point(187, 32);
            this.txtParametersSize.Name = "txtParametersSize";
            this.txtParametersSize.ReadOnly = true;
            this.txtParametersSize.Size = new System.Drawing.Size(100, 13);
            this.txtParametersSize.TabIndex = 5;
            this.txtParametersSize.Text = "2342";
            // 
            // txtTimeFinished
            // 
            this.txtTimeFinished.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtTimeFinished.Location = new System.Drawing.Point(423, 32);
            this.txtTimeFinished.Name = "txtTimeFinished";
            this.txtTimeFinished.ReadOnly = true;
            this.txtTimeFinished.Size = new System.Drawing.Size(100, 13);
            this.txtTimeFinished.TabIndex = 6;
            this.txtTimeFinished.Text = "13:27:21";
            // 
            // txtTimeStart
            // 
            this.txtTimeStart.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtTimeStart.Location = new System.Drawing.Point(423, 9);
            this.txtTimeStart.Name = "txtTimeStart";
            this.txtTimeStart.ReadOnly = true;
            this.txtTimeStart.Size = new System.Drawing.Size(100, 13);
            this.txtTimeStart.TabIndex = 7;
            this.txtTimeStart.Text = "13:27:21";
            // 
            // lDocumentPath
            // 
            this.lDocumentPath.AutoSize = true;
            this.lDocumentPath.Location = new System.Drawing.Point(12, 65);
            this.lDocumentPath.Name = "lDocumentPath";
            this.lDocumentPath.Size = new System.Drawing.Size(179, 13);
            this.lDocumentPath.TabIndex = 8;
            this.lDocumentPath.Text = "Документ сгенерирован в файле:";
            // 
            // linkDocumentPath
            // 
            this.linkDocumentPath.Location = new System.Drawing.Point(12, 81);
            this.linkDocumentPath.Name = "linkDocumentPath";
            this.linkDocumentPath.Size = new System.Drawing.Size(511, 42);
            this.linkDocumentPath.TabIndex = 9;
            this.linkDocumentPath.TabStop = true;
            this.linkDocumentPath.Text = "D:\\work\\user\\Components\\TPL\\clear\\tests\\Console\\tests\\UserDocs\\simple\\output.etalon.rtf ";
            this.linkDocumentPath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.linkDocumentPath.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkDocumentPath_LinkClicked);
            // 
            // lErrors
            // 
            this.lErrors.AutoSize = true;
            this.lErrors.Location = new System.Drawing.Point(12, 131);
            this.lErrors.Name = "lErrors";
            this.lErrors.Size = new System.Drawing.Size(169, 13);
            this.lErrors.TabIndex = 10;
            this.lErrors.Text = "При генерации зафиксировано ";
            // 
            // cbDoNotShowReport
            // 
            this.cbDoNotShowReport.AutoSize = true;
            this.cbDoNotShowReport.Location = new System.Drawing.Point(15, 381);
            this.cbDoNotShowReport.Name = "cbDoNotShowReport";
            this.cbDoNotShowReport.Size = new System.Drawing.Size(360, 17);
            this.cbDoNotShowReport.TabIndex = 11;
            this.cbDoNotShowReport.Text = "Не показывать это окошко при следующей генерации документа";
            this.cbDoNotShowReport.UseVisualStyleBackColor = true;
            // 
            // btnClose
            // 
            this.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnClose.Location = new System.Drawing.Point(448, 375);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(75, 23);
            this.btnClose.TabIndex = 1;
            this.btnClose.Text = "Закрыть";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // linkErrors
            // 
            this.linkErrors.AutoSize = true;
            this.linkErrors.LinkColor = System.Drawing.Color.Red;
            this.linkErrors.Location = new System.Drawing.Point(187, 131);
            this.linkErrors.Name = "linkErrors";
            this.linkErrors.Size = new System.Drawing.Size(60, 13);
            this.linkErrors.TabIndex = 13;
            this.linkErrors.TabStop = true;
            this.linkErrors.Text = "15 ошибок";
            this.linkErrors.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkErrors_LinkClicked);
            // 
            // btnPrepareReport
            // 
            this.btnPrepareReport.Location = new System.Drawing.Point(15, 348);
            this.btnPrepareReport.Name = "btnPrepareReport";
            this.btnPrepareReport.Size = new System.Drawing.Size(508, 23);
            this.btnPrepareReport.TabIndex = 0;
            this.btnPrepareReport.Text = "Подготовить отчёт разработчику";
            this.btnPrepareReport.UseVisualStyleBackColor = true;
            this.btnPrepareReport.Click += new System.EventHandler(this.btnPrepareReport_Click);
            // 
            // groupBoxReport
            // 
            this.groupBoxReport.Controls.Add(this.cbIncludeErrors);
            this.groupBoxReport.Controls.Add(this.txtUserNotes);
            this.groupBoxReport.Controls.Add(this.lUserNotes);
            this.groupBoxReport.Controls.Add(this.cbIncludeDocument);
            this.groupBoxReport.Controls.Add(this.cbIncludeTemplate);
            this.groupBoxReport.Controls.Add(this.cbIncludeParameters);
            this.groupBoxReport.Location = new System.Drawing.Point(15, 161);
            this.groupBoxReport.Name = "groupBoxReport";
            this.groupBoxReport.Size = new System.Drawing.Size(508, 181);
            this.groupBoxReport.TabIndex = 15;
            this.groupBoxReport.TabStop = false;
            this.groupBoxReport.Text = "Отчёт дял разработчиков";
            // 
            // cbIncludeErrors
            // 
            this.cbIncludeErrors.AutoSize = true;
            this.cbIncludeErrors.Checked = true;
            this.cbIncludeErrors.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbIncludeErrors.Location = new System.Drawing.Point(6, 88);
            this.cbIncludeErrors.Name = "cbIncludeErrors";
            this.cbIncludeErrors.Size = new System.Drawing.Size(362, 17);
            this.cbIncludeErrors.TabIndex = 4;
            this.cbIncludeErrors.Text = "Включить в отчёт для разработчиков описания ошибок генерации";
            this.cbIncludeErrors.UseVisualStyleBackColor = true;
            // 
            // txtUserNotes
            // 
            this.txtUserNotes.Location = new System.Drawing.Point(9, 124);
            this.txtUserNotes.Multiline = true;
            this.txtUserNotes.Name = "txtUserNotes";
            this.txtUserNotes.Size = new System.Drawing.Size(491, 49);
            this.txtUserNotes.TabIndex = 0;
            // 
            // lUserNotes
            // 
            this.lUserNotes.AutoSize = true;
            this.lUserNotes.Location = new System.Drawing.Point(6, 108);
            this.lUserNotes.Name = "lUserNotes";
            this.lUserNotes.Size = new System.Drawing.Size(140, 13);
            this.lUserNotes.TabIndex = 5;
            this.lUserNotes.Text = "Замечания пользователя:";
            // 
            // cbIncludeDocument
            // 
            this.cbIncludeDocument.AutoSize = true;
            this.cbIncludeDocument.Checked = true;
            this.cbIncludeDocument.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbIncludeDocument.Location = new System.Drawing.Point(6, 65);
            this.cbIncludeDocument.Name = "cbIncludeDocument";
            this.cbIncludeDocument.Size = new System.Drawing.Size(359, 17);
            this.cbIncludeDocument.TabIndex = 3;
            this.cbIncludeDocument.Text = "Включить в отчёт для разработчиков сгенерированный документ";
            this.cbIncludeDocument.UseVisualStyleBackColor = true;
            // 
            // cbIncludeTemplate
            // 
            this.cbIncludeTemplate.AutoSize = true;
            this.cbIncludeTemplate.Checked = true;
            this.cbIncludeTemplate.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbIncludeTemplate.Location = new System.Drawing.Point(6, 42);
            this.cbIncludeTemplate.Name = "cbIncludeTemplate";
            this.cbIncludeTemplate.Size = new System.Drawing.Size(312, 17);
            this.cbIncludeTemplate.TabIndex = 2;
            this.cbIncludeTemplate.Text = "Включить в отчёт для разработчиков шаблон документа";
            this.cbIncludeTemplate.UseVisualStyleBackColor = true;
            // 
            // cbIncludeParameters
            // 
            this.cbIncludeParameters.AutoSize = true;
            this.cbIncludeParameters.Checked = true;
            this.cbIncludeParameters.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbIncludeParameters.Location = new System.Drawing.Point(6, 19);
            this.cbIncludeParameters.Name = "cbIncludeParameters";
            this.cbIncludeParameters.Size = new System.Drawing.Size(387, 17);
            this.cbIncludeParameters.TabIndex = 1;
            this.cbIncludeParameters.Text = "Включить в отчёт для разработчиков параметры генерации документа";
            this.cbIncludeParameters.UseVisualStyleBackColor = true;
            // 
            // Report
            // 
            this.AcceptButton = this.btnPrepareReport;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnClose;
            this.ClientSize = new System.Drawing.Size(535, 412);
            this.Controls.Add(this.groupBoxReport);
            this.Controls.Add(this.btnPrepareReport);
            this.Controls.Add(this.linkErrors);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.cbDoNotShowReport);
            this.Controls.Add(this.lErrors);
            this.Controls.Add(this.linkDocumentPath);
            this.Controls.Add(this.lDocumentPath);
            this.Controls.Add(this.txtTimeStart);
            this.Controls.Add(this.txtTimeFinished);
            this.Controls.Add(this.txtParametersSize);
            this.Controls.Add(this.txtTemplateSize);
            this.Controls.Add(this.lTimeFinished);
            this.Controls.Add(this.lTimeStarted);
            this.Controls.Add(this.lParametersSize);
            this.Controls.Add(this.lTemplateSize);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Report";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Завершение генерации документа по шаблону";
            this.groupBoxReport.ResumeLayout(false);
            this.groupBoxReport.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label lTemplateSize;
        private System.Windows.Forms.Label lParametersSize;
        private System.Windows.Forms.Label lTimeStarted;
        private System.Windows.Forms.Label lTimeFinished;
        private System.Windows.Forms.TextBox txtTemplateSize;
        private System.Windows.Forms.TextBox txtParametersSize;
        private System.Windows.Forms.TextBox txtTimeFinished;
        private System.Windows.Forms.TextBox txtTimeStart;
        private System.Windows.Forms.Label lDocumentPath;
        private System.Windows.Forms.LinkLabel linkDocumentPath;
        private System.Windows.Forms.Label lErrors;
        private System.Windows.Forms.CheckBox cbDoNotShowReport;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.LinkLabel linkErrors;
        private System.Windows.Forms.Button btnPrepareReport;
        private System.Windows.Forms.GroupBox groupBoxReport;
        private System.Windows.Forms.CheckBox cbIncludeErrors;
        private System.Windows.Forms.TextBox txtUserNotes;
        private System.Windows.Forms.Label lUserNotes;
        private System.Windows.Forms.CheckBox cbIncludeDocument;
        private System.Windows.Forms.CheckBox cbIncludeTemplate;
        private System.Windows.Forms.CheckBox cbIncludeParameters;
    }
}
