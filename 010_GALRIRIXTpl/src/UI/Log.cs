/*
 * A dialog that fills a read-only grid with each log entry's number and text, keeping the entry
 * itself in the row's Tag so the details box can show its ToString.
 */
using System;
using System.Windows.Forms;

namespace GALRIRIX.Tpl.UI
{
    /// <summary>
    /// Lists the entries of a template application log; the selected entry is shown in full below.
    /// </summary>
    public partial class Log : Form
    {
        public Log()
        {
            InitializeComponent();
        }

        public void DataLoad(ILog log)
        {
            dgvItems.Rows.Clear();
            foreach (ILogItem item in log)
            {
                int row = dgvItems.Rows.Add(item.Number, item.Text);
                dgvItems.Rows[row].Tag = item;
            }
            // An empty log leaves no current row, which clears any text left from an earlier load.
            ShowCurrentItem();
        }

        private void ShowCurrentItem()
        {
            DataGridViewRow row = dgvItems.CurrentRow;
            // Turning \r\n into \n first keeps the second pass from making \r\r\n.
            txtDetails.Text = null == row || null == row.Tag ? "" : row.Tag.ToString().Replace("\r\n", "\n").Replace("\n", Environment.NewLine);
        }

        private void dgvItems_SelectionChanged(object sender, EventArgs e)
        {
            ShowCurrentItem();
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
