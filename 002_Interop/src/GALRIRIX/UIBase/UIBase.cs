/*
 * WPF helpers for long operations: a wait cursor, an error alert that logs before it shows a
 * message box, and a progress window tied to a BackgroundWorker.
 */
using System;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using log4net;

namespace GALRIRIX.UIBase
{
    public static class AppCursor
    {
        public static void SetWait() => Mouse.OverrideCursor = Cursors.Wait;

        /// <summary>
        /// Null removes the override, so each element's own cursor shows again.
        /// </summary>
        public static void SetArrow() => Mouse.OverrideCursor = null;
    }

    public static class Alert
    {
        private static readonly ILog Log = LogManager.GetLogger(typeof(Alert));

        /// <summary>Logs the error and shows it to the user.</summary>
        public static void Error(Exception ex)
        {
            // Passing the exception logs its stack trace as well as the message.
            Log.Error(ex.Message, ex);
            System.Windows.Forms.MessageBox.Show(ex.Message, "Ошибка", System.Windows.Forms.MessageBoxButtons.OK,
                System.Windows.Forms.MessageBoxIcon.Error);
        }
    }

    /// <summary>
    /// Modal WPF window with a message and a running bar; it starts the worker when shown and
    /// closes when the worker completes.
    /// </summary>
    public class ProgressForm : Window
    {
        public ProgressForm(Window owner, string message, BackgroundWorker worker)
        {
            if (owner != null) Owner = owner;
            Title = message;
            Width = 360;
            SizeToContent = SizeToContent.Height;
            WindowStartupLocation = owner != null ? WindowStartupLocation.CenterOwner : WindowStartupLocation.CenterScreen;
            ResizeMode = ResizeMode.NoResize;
            var panel = new StackPanel { Margin = new Thickness(12) };
            panel.Children.Add(new TextBlock { Text = message, Margin = new Thickness(0, 0, 0, 8) });
            panel.Children.Add(new ProgressBar { IsIndeterminate = true, Height = 16 });
            Content = panel;
            // Close is hooked before the worker starts, so no completion is missed. When
            // RunWorkerAsync is called on the UI thread, BackgroundWorker raises
            // RunWorkerCompleted on that thread, where Close is allowed.
            worker.RunWorkerCompleted += (s, e) => Close();
            // Starting on Loaded lets the window appear before the work begins.
            Loaded += (s, e) => worker.RunWorkerAsync();
        }
    }
}
