namespace GALRIRIX.Tpl.UI
{
    partial class Editor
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
            this.components = new System.ComponentModel.Container();
            this.lParameters = new System.Windows.Forms.Label();
            this.bMainMenu = new System.Windows.Forms.Button();
            this.timer = new System.Windows.Forms.Timer(this.components);
            this.cmsMainMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.miOpenTemplate = new System.Windows.Forms.ToolStripMenuItem();
            this.miTestCases = new System.Windows.Forms.ToolStripMenuItem();
            this.miColorizeTemplateMarkers = new System.Windows.Forms.ToolStripMenuItem();
            this.miChangeLog = new System.Windows.Forms.ToolStripMenuItem();
            this.miSeparatorCheckBoxes = new System.Windows.Forms.ToolStripSeparator();
            this.miColorizeResultMarkers = new System.Windows.Forms.ToolStripMenuItem();
            this.miShowFieldNameFirst = new System.Windows.Forms.ToolStripMenuItem();
            this.tvParameters = new System.Windows.Forms.TreeView();
            this.bTemplate = new System.Windows.Forms.Button();
            this.bResult = new System.Windows.Forms.Button();
            this.miRunAllTestes = new System.Windows.Forms.ToolStripMenuItem();
            this.cmsMainMenu.SuspendLayout();
            this.SuspendLayout();
            // 
            // lParameters
            // 
            this.lParameters.AutoSize = true;
            this.lParameters.Location = new System.Drawing.Point(3, 33);
            this.lParameters.Name = "lParameters";
            this.lParameters.Size = new System.Drawing.Size(69, 13);
            this.lParameters.TabIndex = 1;
            this.lParameters.Text = "Параметры:";
            // 
            // bMainMenu
            // 
            this.bMainMenu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bMainMenu.Location = new System.Drawing.Point(225, 5);
            this.bMainMenu.Margin = new System.Windows.Forms.Padding(1);
            this.bMainMenu.Name = "bMainMenu";
            this.bMainMenu.Size = new System.Drawing.Size(55, 23);
            this.bMainMenu.TabIndex = 8;
            this.bMainMenu.Text = "Меню";
            this.bMainMenu.UseVisualStyleBackColor = true;
            this.bMainMenu.Click += new System.EventHandler(this.bMainMenu_Click);
            // 
            // timer
            // 
            this.timer.Enabled = true;
            this.timer.Tick += new System.EventHandler(this.timer_Tick);
            // 
            // cmsMainMenu
            // 
            this.cmsMainMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.miRunAllTestes,
            this.miOpenTemplate,
            this.miTestCases,
            this.miColorizeTemplateMarkers,
            this.miChangeLog,
            this.miSeparatorCheckBoxes,
            this.miColorizeResultMarkers,
            this.miShowFieldNameFirst});
            this.cmsMainMenu.MinimumSize = new System.Drawing.Size(150, 0);
            this.cmsMainMenu.Name = "cmsMainMenu";
            this.cmsMainMenu.ShowCheckMargin = true;
            this.cmsMainMenu.ShowImageMargin = false;
            this.cmsMainMenu.Size = new System.Drawing.Size(383, 186);
            // 
            // miOpenTemplate
            // 
            this.miOpenTemplate.Name = "miOpenTemplate";
            this.miOpenTemplate.Size = new System.Drawing.Size(382, 22);
            this.miOpenTemplate.Text = "Открыть шаблон..";
            this.miOpenTemplate.Click += new System.EventHandler(this.miOpenTemplate_Click);
            // 
            // miTestCases
            // 
            this.miTestCases.Name = "miTestCases";
            this.miTestCases.Size = new System.Drawing.Size(382, 22);
            this.miTestCases.Text = "Тестовые варианты..";
            this.miTestCases.Click += new System.EventHandler(this.miTestCases_Click);
            // 
            // miColorizeTemplateMarkers
            // 
            this.miColorizeTemplateMarkers.Name = "miColorizeTemplateMarkers";
            this.miColorizeTemplateMarkers.Size = new System.Drawing.Size(382, 22);
            this.miColorizeTemplateMarkers.Text = "Подкрасить параметры в шаблоне";
            this.miColorizeTemplateMarkers.Click += new System.EventHandler(this.miColorizeTemplateMarkers_Click);
            // 
            // miChangeLog
            // 
            this.miChangeLog.Name = "miChangeLog";
            this.miChangeLog.Size = new System.Drawing.Size(382, 22);
            this.miChangeLog.Text = "История изменений шаблона..";
            this.miChangeLog.Click += new System.EventHandler(this.miChangeLog_Click);
            // 
            // miSeparatorCheckBoxes
            // 
            this.miSeparatorCheckBoxes.Name = "miSeparatorCheckBoxes";
            this.miSeparatorCheckBoxes.Size = new System.Drawing.Size(379, 6);
            // 
            // miColorizeResultMarkers
            // 
            this.miColorizeResultMarkers.Name = "miColorizeResultMarkers";
            this.miColorizeResultMarkers.Size = new System.Drawing.Size(382, 22);
            this.miColorizeResultMarkers.Text = "Подкрашивать маркеры в сгенерированном документе";
            this.miColorizeResultMarkers.Click += new System.EventHandler(this.miColorizeResultMarkers_Click);
            // 
            // miShowFieldNameFirst
            // 
            this.miShowFieldNameFirst.Name = "miShowFieldNameFirst";
            this.miShowFieldNameFirst.Size = new System.Drawing.Size(382, 22);
            this.miShowFieldNameFirst.Text = "Показывать сначала название поля";
            this.miShowFieldNameFirst.Click += new System.EventHandler(this.miShowFieldNameFirst_Click);
            // 
            // tvParameters
            // 
            this.tvParameters.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tvParameters.Indent = 19;
            this.tvParameters.Location = new System.Drawing.Point(3, 49);
            this.tvParameters.Name = "tvParameters";
            this.tvParameters.Size = new System.Drawing.Size(277, 492);
            this.tvParameters.TabIndex = 9;
            // 
            // bTemplate
            // 
            this.bTemplate.Location = new System.Drawing.Point(6, 5);
            this.bTemplate.Name = "bTemplate";
            this.bTemplate.Size = new System.Drawing.Size(75, 23);
            this.bTemplate.TabIndex = 10;
            this.bTemplate.Text = "Шаблон";
            this.bTemplate.UseVisualStyleBackColor = true;
            this.bTemplate.Click += new System.EventHandler(this.bTemplate_Click);
            // 
            // bResult
            // 
            this.bResult.Location = new System.Drawing.Point(87, 5);
            this.bResult.Name = "bResult";
            this.bResult.Size = new System.Drawing.Size(75, 23);
            this.bResult.TabIndex = 11;
            this.bResult.Text = "Результат";
            this.bResult.UseVisualStyleBackColor = true;
            this.bResult.Click += new System.EventHandler(this.bResult_Click);
            // 
            // miRunAllTestes
            // 
            this.miRunAllTestes.Name = "miRunAllTestes";
            this.miRunAllTestes.Size = new System.Drawing.Size(382, 22);
            this.miRunAllTestes.Text = "Проверить тестовые варианты..";
            this.miRunAllTestes.Click += new System.EventHandler(this.miRunAllTestes_Click);
            // 
            // Editor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(284, 566);
            this.Controls.Add(this.bResult);
            this.Controls.Add(this.bTemplate);
            this.Controls.Add(this.tvParameters);
            this.Controls.Add(this.lParameters);
            this.Controls.Add(this.bMainMenu);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Editor";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Text = "Editor";
            this.Load += new System.EventHandler(this.Editor_Load);
            this.cmsMainMenu.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label lParameters;
        private System.Windows.Forms.Button bMainMenu;
        private System.Windows.Forms.Timer timer;
        private System.Windows.Forms.ContextMenuStrip cmsMainMenu;
        private System.Windows.Forms.ToolStripMenuItem miOpenTemplate;
        private System.Windows.Forms.TreeView tvParameters;
        private System.Windows.Forms.Button bTemplate;
        private System.Windows.Forms.Button bResult;
        private System.Windows.Forms.ToolStripMenuItem miShowFieldNameFirst;
        private System.Windows.Forms.ToolStripMenuItem miColorizeTemplateMarkers;
        private System.Windows.Forms.ToolStripMenuItem miColorizeResultMarkers;
        private System.Windows.Forms.ToolStripMenuItem miChangeLog;
        private System.Windows.Forms.ToolStripSeparator miSeparatorCheckBoxes;
        private System.Windows.Forms.ToolStripMenuItem miTestCases;
        private System.Windows.Forms.ToolStripMenuItem miRunAllTestes;
    }
}
