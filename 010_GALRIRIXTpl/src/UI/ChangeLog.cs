/*
 * Lists a package's backup copies and lets the user open, restore or prune them. DataLoad must run
 * first: it stores the package whose backup folder LoadFiles reads. LoadBackups appends one grid
 * row per file, newest first, with the FileInfo in the row's Tag. It then writes a count, date
 * range and total size into the statistics label. Open and restore read that Tag from the current
 * row, while stripping deletes files on disk and rebuilds the grid.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.IO;
using System.Windows.Forms;

using GALRIRIX.Common;

namespace GALRIRIX.Tpl.UI
{
    /// <summary>
    /// Форма просмотра истории изменений шаблонов печатных форм. 
    /// </summary>
    public partial class ChangeLog : Form
    {
        /// <summary>
        /// Склонялка слова "резервная копия" в зависимости от количества. 
        /// </summary>
        private static readonly Russian_numeral backups_numeral = new Russian_numeral("резервная копия", "резервных копии", "резервных копий");

        /// <summary>
        /// Пакет привязанной к документу печатной формы.
        /// </summary>
        private IPackage m_Package;

        public ChangeLog()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Заполнение формы.
        /// </summary>
        /// <param name="package">
        /// Пакет привязанной к документу печатной формы.
        /// </param>
        public void DataLoad(IPackage package)
        {
            // Must be set before LoadBackups, because LoadFiles builds the folder path from this
            // field.
            this.m_Package = package;

            txtPath.Text = IPackageMembers.BuildBackupPath(package);

            //reload backups
            LoadBackups();
        }

        /// <summary>
        /// Загрузка бэкапов. 
        /// </summary>
        private void LoadBackups()
        {
            int count = 0;
            long total_length = 0;
            // The extreme sentinels let the first file overwrite both bounds; they are only shown
            // when count is above zero.
            DateTime started = DateTime.MaxValue,
                     finished = DateTime.MinValue;

            foreach (FileInfo file in LoadFiles())
            {
                // Rows.Add returns the new row's index, and the values fill the columns as date,
                // size, name.
                int new_row = dgvBackups.Rows.Add(file.LastWriteTime, file.Length, file.Name);
                DataGridViewRow row = dgvBackups.Rows[new_row];
                // OpenCurrentBackup and btnRestore_Click cast this Tag back to FileInfo.
                row.Tag = file;

                //update statistic
                if (started > file.LastWriteTime) started = file.LastWriteTime;
                if (finished < file.LastWriteTime) finished = file.LastWriteTime;
                total_length+= file.Length;
                count++;
            }

            // An empty folder gets its own message, so the sentinel dates are never printed.
            lStatistic.Text = count == 0
                ? "Нет ни одной резервной копии!"
                : String.Format("{0} {1}, с {2} по {3}, общим размером {4} байт",
                    count, backups_numeral.numeral(count),
                    started, finished, total_length.ToString("### ### ### ### ###")
                    );
        }

        /// <summary>
        /// Загрузка файлов с историей. 
        /// </summary>
        private IEnumerable<FileInfo> LoadFiles()
        {
            // The folder is listed here, but the sort below is deferred until the result is
            // enumerated.
            string[] files = Directory.GetFiles(IPackageMembers.BuildBackupPath(m_Package));

            IEnumerable<FileInfo> filelist =
                files
                .Select(path => new FileInfo(path))
                .OrderByDescending(fi => fi.LastWriteTime);

            return filelist;
        }

        private void txtPath_MouseClick(object sender, MouseEventArgs e)
        {
            txtPath.SelectAll();
            txtPath.Select();
        }

        private void btnStrip_Click(object sender, EventArgs e)
        {
            // Starts as null, so the first (newest) file is never deleted.
            string prev_content = null;

            foreach (FileInfo file in this.LoadFiles())
            {
                string new_content = File.ReadAllText(file.FullName);
                // Each file is compared with the next newer one, and prev_content moves on even
                // after a delete, so a run of identical copies keeps only its newest. Example:
                // newest-first contents A, A, B, A delete only the second file.
                if (new_content == prev_content) file.Delete();
                prev_content = new_content;
            }

            dgvBackups.BeginEdit(false);
            // LoadBackups only appends rows, so the old rows must be cleared first.
            dgvBackups.Rows.Clear();
            LoadBackups();
            dgvBackups.EndEdit();
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void btnOpen_Click(object sender, EventArgs e)
        {
            OpenCurrentBackup();
        }

        private void OpenCurrentBackup()
        {
            DataGridViewRow row = dgvBackups.CurrentRow;
            // Nothing happens when no row is selected.
            if (row == null) return;
            FileInfo file = (FileInfo)row.Tag;
            Applicator.OpenFile(file.FullName);
        }

        private void dgvBackups_DoubleClick(object sender, EventArgs e)
        {
            OpenCurrentBackup();
        }

        private void btnRestore_Click(object sender, EventArgs e)
        {
            DataGridViewRow row = dgvBackups.CurrentRow;
            if (row == null) return;
            FileInfo file = (FileInfo)row.Tag;

            string msg = String.Format("Вы действительно хотите восстановить шаблон из файла \"{0}\" ?", file.Name);
            // Only Yes restores; No and Cancel both leave the template untouched.
            DialogResult choice = MessageBox.Show(this, msg, "Восстановление из резервной копии", MessageBoxButtons.YesNoCancel);

            if (DialogResult.Yes == choice) 
            {
                // The current template is backed up first, so a restore can be undone.
                IPackageMembers.SafeMakeBackup(m_Package);
                File.Copy(file.FullName, m_Package.FilePath, true);
                // The copy keeps the backup's write time; the restore counts as a save, so the editor regenerates.
                File.SetLastWriteTime(m_Package.FilePath, DateTime.Now);
                // Reloading shows the backup that SafeMakeBackup just created.
                dgvBackups.Rows.Clear();
                LoadBackups();
            }
        }
    }
}
