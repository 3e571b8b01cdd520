namespace GALRIRIX.Tpl.UI
{
    partial class TestCases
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

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.dgvCases = new System.Windows.Forms.DataGridView();
            this.colState = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colName = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colDataSize = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colrResultSize = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colLastWriteTime = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.btnClose = new System.Windows.Forms.Button();
            this.btnUse = new System.Windows.Forms.Button();
            this.lCurrentTestcase = new System.Windows.Forms.Label();
            this.txtCurrentTestCase = new System.Windows.Forms.TextBox();
            this.btnTest = new System.Windows.Forms.Button();
            this.bShowImageDifference = new System.Windows.Forms.Button();
            this.bTestAll = new System.Windows.Forms.Button();
            this.btnFixAll = new System.Windows.Forms.Button();
            this.btnFix = new System.Windows.Forms.Button();
            this.groupBoxCurrentVariant = new System.Windows.Forms.GroupBox();
            this.groupBoxAllVariants = new System.Windows.Forms.GroupBox();
            this.btnCompareText = new System.Windows.Forms.Button();
            this.btnWordCompare = new System.Windows.Forms.Button();
            this.btnOpenEtalonResult = new System.Windows.Forms.Button();
            this.timer = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.dgvCases)).BeginInit();
            this.groupBoxCurrentVariant.SuspendLayout();
            this.groupBoxAllVariants.SuspendLayout();
            this.SuspendLayout();
            // 
            // dgvCases
            // 
            this.dgvCases.AllowUserToAddRows = false;
            this.dgvCases.AllowUserToDeleteRows = false;
            this.dgvCases.AllowUserToResizeRows = false;
            this.dgvCases.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.dgvCases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvCases.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.colState,
            this.colName,
            this.colDataSize,
            this.colrResultSize,
            this.colLastWriteTime});
            this.dgvCases.Location = new System.Drawing.Point(12, 239);
            this.dgvCases.Name = "dgvCases";
            this.dgvCases.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvCases.Size = new System.Drawing.Size(600, 211);
            this.dgvCases.TabIndex = 0;
            this.dgvCases.DoubleClick += new System.EventHandler(this.dgvCases_DoubleClick);
            // 
            // colState
            // 
            this.colState.FillWeight = 70F;
            this.colState.HeaderText = "Состояние";
            this.colState.Name = "colState";
            this.colState.Width = 70;
            // 
            // colName
            // 
            this.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colName.HeaderText = "Название";
            this.colName.Name = "colName";
            this.colName.ReadOnly = true;
            // 
            // colDataSize
            // 
            this.colDataSize.FillWeight = 80F;
            this.colDataSize.HeaderText = "Размер параметров";
            this.colDataSize.Name = "colDataSize";
            this.colDataSize.ReadOnly = true;
            this.colDataSize.Width = 80;
            // 
            // colrResultSize
            // 
            this.colrResultSize.FillWeight = 80F;
            this.colrResultSize.HeaderText = "Размер результата";
            this.colrResultSize.Name = "colrResultSize";
            this.colrResultSize.ReadOnly = true;
            this.colrResultSize.Width = 80;
            // 
            // colLastWriteTime
            // 
            this.colLastWriteTime.FillWeight = 120F;
            this.colLastWriteTime.HeaderText = "Время последнего редактирования";
            this.colLastWriteTime.Name = "colLastWriteTime";
            this.colLastWriteTime.ReadOnly = true;
            this.colLastWriteTime.Width = 120;
            // 
            // btnClose
            // 
            this.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnClose.Location = new System.Drawing.Point(537, 456);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(75, 23);
            this.btnClose.TabIndex = 1;
            this.btnClose.Text = "Закрыть";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // btnUse
            // 
            this.btnUse.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnUse.Location = new System.Drawing.Point(6, 19);
            this.btnUse.Name = "btnUse";
            this.btnUse.Size = new System.Drawing.Size(206, 23);
            this.btnUse.TabIndex = 2;
            this.btnUse.Text = "Использовать для редактирования";
            this.btnUse.UseVisualStyleBackColor = true;
            this.btnUse.Click += new System.EventHandler(this.btnUse_Click);
            // 
            // lCurrentTestcase
            // 
            this.lCurrentTestcase.AutoSize = true;
            this.lCurrentTestcase.Location = new System.Drawing.Point(12, 9);
            this.lCurrentTestcase.Name = "lCurrentTestcase";
            this.lCurrentTestcase.Size = new System.Drawing.Size(225, 13);
            this.lCurrentTestcase.TabIndex = 3;
            this.lCurrentTestcase.Text = "Текущий используемый тестовый пример:";
            // 
            // txtCurrentTestCase
            // 
            this.txtCurrentTestCase.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtCurrentTestCase.Location = new System.Drawing.Point(243, 9);
            this.txtCurrentTestCase.Name = "txtCurrentTestCase";
            this.txtCurrentTestCase.ReadOnly = true;
            this.txtCurrentTestCase.Size = new System.Drawing.Size(369, 13);
            this.txtCurrentTestCase.TabIndex = 4;
            // 
            // btnTest
            // 
            this.btnTest.Location = new System.Drawing.Point(513, 19);
            this.btnTest.Name = "btnTest";
            this.btnTest.Size = new System.Drawing.Size(81, 23);
            this.btnTest.TabIndex = 5;
            this.btnTest.Text = "Проверить";
            this.btnTest.UseVisualStyleBackColor = true;
            this.btnTest.Click += new System.EventHandler(this.btnTest_Click);
            // 
            // bShowImageDifference
            // 
            this.bShowImageDifference.Location = new System.Drawing.Point(336, 48);
            this.bShowImageDifference.Name = "bShowImageDifference";
            this.bShowImageDifference.Size = new System.Drawing.Size(206, 23);
            this.bShowImageDifference.TabIndex = 6;
            this.bShowImageDifference.Text = "Открыть постраничное сравнение";
            this.bShowImageDifference.UseVisualStyleBackColor = true;
            this.bShowImageDifference.Click += new System.EventHandler(this.bShowImageDifference_Click);
            // 
            // bTestAll
            // 
            this.bTestAll.Location = new System.Drawing.Point(431, 19);
            this.bTestAll.Name = "bTestAll";
            this.bTestAll.Size = new System.Drawing.Size(81, 23);
            this.bTestAll.TabIndex = 7;
            this.bTestAll.Text = "Проверить";
            this.bTestAll.UseVisualStyleBackColor = true;
            this.bTestAll.Click += new System.EventHandler(this.bTestAll_Click);
            // 
            // btnFixAll
            // 
            this.btnFixAll.Location = new System.Drawing.Point(6, 19);
            this.btnFixAll.Name = "btnFixAll";
            this.btnFixAll.Size = new System.Drawing.Size(419, 23);
            this.btnFixAll.TabIndex = 8;
            this.btnFixAll.Text = "Исправить эталоны документов в соответствии с полученными результатами";
            this.btnFixAll.UseVisualStyleBackColor = true;
            this.btnFixAll.Click += new System.EventHandler(this.btnFixAll_Click);
            // 
            // btnFix
            // 
            this.btnFix.Location = new System.Drawing.Point(175, 106);
            this.btnFix.Name = "btnFix";
            this.btnFix.Size = new System.Drawing.Size(419, 23);
            this.btnFix.TabIndex = 9;
            this.btnFix.Text = "Исправить эталон документа в соответствии с полученным результатом";
            this.btnFix.UseVisualStyleBackColor = true;
            this.btnFix.Click += new System.EventHandler(this.btnFix_Click);
            // 
            // groupBoxCurrentVariant
            // 
            this.groupBoxCurrentVariant.Controls.Add(this.btnOpenEtalonResult);
            this.groupBoxCurrentVariant.Controls.Add(this.btnWordCompare);
            this.groupBoxCurrentVariant.Controls.Add(this.btnCompareText);
            this.groupBoxCurrentVariant.Controls.Add(this.btnUse);
            this.groupBoxCurrentVariant.Controls.Add(this.btnFix);
            this.groupBoxCurrentVariant.Controls.Add(this.btnTest);
            this.groupBoxCurrentVariant.Controls.Add(this.bShowImageDifference);
            this.groupBoxCurrentVariant.Location = new System.Drawing.Point(12, 37);
            this.groupBoxCurrentVariant.Name = "groupBoxCurrentVariant";
            this.groupBoxCurrentVariant.Size = new System.Drawing.Size(600, 134);
            this.groupBoxCurrentVariant.TabIndex = 10;
            this.groupBoxCurrentVariant.TabStop = false;
            this.groupBoxCurrentVariant.Text = "Текущий вариант";
            // 
            // groupBoxAllVariants
            // 
            this.groupBoxAllVariants.Controls.Add(this.bTestAll);
            this.groupBoxAllVariants.Controls.Add(this.btnFixAll);
            this.groupBoxAllVariants.Location = new System.Drawing.Point(12, 177);
            this.groupBoxAllVariants.Name = "groupBoxAllVariants";
            this.groupBoxAllVariants.Size = new System.Drawing.Size(600, 56);
            this.groupBoxAllVariants.TabIndex = 11;
            this.groupBoxAllVariants.TabStop = false;
            this.groupBoxAllVariants.Text = "Все варианты";
            // 
            // btnCompareText
            // 
            this.btnCompareText.Location = new System.Drawing.Point(6, 48);
            this.btnCompareText.Name = "btnCompareText";
            this.btnCompareText.Size = new System.Drawing.Size(129, 23);
            this.btnCompareText.TabIndex = 10;
            this.btnCompareText.Text = "Сравнить как текст";
            this.btnCompareText.UseVisualStyleBackColor = true;
            this.btnCompareText.Click += new System.EventHandler(this.btnCompareText_Click);
            // 
            // btnWordCompare
            // 
            this.btnWordCompare.Location = new System.Drawing.Point(141, 48);
            this.btnWordCompare.Name = "btnWordCompare";
            this.btnWordCompare.Size = new System.Drawing.Size(189, 23);
            this.btnWordCompare.TabIndex = 11;
            this.btnWordCompare.Text = "Сравнить средствами MS Word";
            this.btnWordCompare.UseVisualStyleBackColor = true;
            this.btnWordCompare.Click += new System.EventHandler(this.btnWordCompare_Click);
            // 
            // btnOpenEtalonResult
            // 
            this.btnOpenEtalonResult.Location = new System.Drawing.Point(6, 77);
            this.btnOpenEtalonResult.Name = "btnOpenEtalonResult";
            this.btnOpenEtalonResult.Size = new System.Drawing.Size(390, 23);
            this.btnOpenEtalonResult.TabIndex = 12;
            this.btnOpenEtalonResult.Text = "Открыть результат и эталон друг под другом для визуального сравнения";
            this.btnOpenEtalonResult.UseVisualStyleBackColor = true;
            this.btnOpenEtalonResult.Click += new System.EventHandler(this.btnOpenEtalonResult_Click);
            // 
            // timer
            // 
            this.timer.Enabled = true;
            this.timer.Tick += new System.EventHandler(this.timer_Tick);
            // 
            // TestCases
            // 
            this.AcceptButton = this.btnClose;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnClose;
            this.ClientSize = new System.Drawing.Size(624, 490);
            this.Controls.Add(this.groupBoxAllVariants);
            this.Controls.Add(this.groupBoxCurrentVariant);
            this.Controls.Add(this.txtCurrentTestCase);
            this.Controls.Add(this.lCurrentTestcase);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.dgvCases);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.Name = "TestCases";
            this.ShowInTaskbar = false;
            this.Text = "Тестовые примеры";
            this.Load += new System.EventHandler(this.TestCases_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dgvCases)).EndInit();
            this.groupBoxCurrentVariant.ResumeLayout(false);
            this.groupBoxAllVariants.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.DataGridView dgvCases;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.Button btnUse;
        private System.Windows.Forms.Label lCurrentTestcase;
        private System.Windows.Forms.TextBox txtCurrentTestCase;
        private System.Windows.Forms.Button btnTest;
        private System.Windows.Forms.DataGridViewTextBoxColumn colState;
        private System.Windows.Forms.DataGridViewTextBoxColumn colName;
        private System.Windows.Forms.DataGridViewTextBoxColumn colDataSize;
        private System.Windows.Forms.DataGridViewTextBoxColumn colrResultSize;
        private System.Windows.Forms.DataGridViewTextBoxColumn colLastWriteTime;
        private System.Windows.Forms.Button bShowImageDifference;
        private System.Windows.Forms.Button bTestAll;
        private System.Windows.Forms.Button btnFixAll;
        private System.Windows.Forms.Button btnFix;
        private System.Windows.Forms.GroupBox groupBoxCurrentVariant;
        private System.Windows.Forms.GroupBox groupBoxAllVariants;
        private System.Windows.Forms.Button btnOpenEtalonResult;
        private System.Windows.Forms.Button btnWordCompare;
        private System.Windows.Forms.Button btnCompareText;
        private System.Windows.Forms.Timer timer;
    }
}
