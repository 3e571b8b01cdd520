/*
 * Keeps one shared progress window in a static field and drives it through static methods. Start
 * closes any earlier window and shows a new modeless one with a title and first message;
 * ShowMessage then appends timestamped lines, and with no window it only writes to the log.
 * ShowError appends an error, reveals the error link and Close button and reshows the window
 * modally. ShowError, HideP and ShowP use the instance without a null check, so Start must come
 * first.
 */
using System;
using System.Windows.Forms;

namespace GALRIRIX.Tpl.UI
{
	public partial class Progress : Form
	{
        //- данные
        protected static log4net.ILog log = log4net.LogManager.GetLogger(typeof(Progress));

        /// <summary>
        /// Null before Start and after CloseP.
        /// </summary>
        private static Progress instance = null;

        //- поля
        private Exception exception_to_show = null;

        //- конструирование
        public Progress()
        {
            InitializeComponent();
        }

        //- операции
        public static void ShowMessage(string tpl, params Object[] p)
        {
            ShowMessage(string.Format(tpl, p));
        }
        public static void ShowMessage(string text)
        {
            log.Debug("ShowMessage " + text);
            if (null == instance) return;
            // A line break goes between entries, never before the first.
            if (0 != instance.txtLog.TextLength) instance.txtLog.AppendText("\r\n");
            instance.txtLog.AppendText(DateTime.Now.ToLongTimeString());
            instance.txtLog.AppendText("    ");
            instance.txtLog.AppendText(text);
        }

        #region внутренние

        private void linkLabelError_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Shows the exception stored by ShowError.
            Common.Alert.ShowErrorBox(this, exception_to_show);
        }

        #endregion

        #region реализация

        /// <summary>
        /// The form is hidden first because ShowDialog cannot be called on a form that is already
        /// visible.
        /// </summary>
        public static void ShowError(IWin32Window owner, string text, Exception e)
        {
            instance.txtLog.AppendText("\r\n");
            ShowMessage(text);
            HideP();
            instance.linkLabelError.Visible = true;
            instance.btnClose.Visible = true;
            instance.exception_to_show = e;
            instance.ShowDialog(owner);
        }
        public static void Start(IWin32Window owner, string title, string message)
        {
            CloseP();
            instance = new Progress();
            instance.txtLog.Clear();
            instance.Text = title;
            ShowP(owner);
            ShowMessage(message);
        }

        /// <summary>
        /// Safe to call repeatedly; does nothing when no window exists.
        /// </summary>
        public static void CloseP()
        {
            if (null != instance)
            {
                instance.Close();
                instance = null;
            }
        }
        public static void HideP() { instance.Hide(); }
        public static void ShowP(IWin32Window owner)
        {
            instance.Show(owner);
        }

        #endregion
    }
}
