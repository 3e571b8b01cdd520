/*
 * Finds a Microsoft Word window through Win32 FindWindow, matching its exact title built from a
 * file name, then either closes it with WM_CLOSE or moves and resizes it with SetWindowPos. The
 * shorter resize overloads delegate to the three-argument one, supplying a 900-pixel width and,
 * when no left edge is given, one that puts the window against the right edge of the virtual
 * screen.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Drawing;

namespace GALRIRIX.Tpl.UI
{
    public class WinHelper
    {
        [DllImport("User32.dll", EntryPoint = "FindWindow",
            CharSet = CharSet.Auto, SetLastError = false)]
        internal static extern IntPtr FindWindow(string
            lpClassName, string lpWindowName);

        const short SWP_NOMOVE = 0X2;
        const short SWP_NOSIZE = 1;
        const short SWP_NOZORDER = 0X4;
        const int SWP_SHOWWINDOW = 0x0040;

        [DllImport("user32.dll")]
        public static extern IntPtr SetWindowPos(
            IntPtr hWnd,        // Handle to window
            int hWndInsertAfter,    // Placement-order
            int x,                          // Horizontal
            int Y,                          // Vertical 
            int cx,                         // Width
            int cy,                         // Height
            int wFlags                   // Window-positioning
        );

        [DllImport("user32.dll", CharSet = CharSet.Auto)]
        private static extern IntPtr SendMessage(IntPtr hWnd, uint Msg, IntPtr
    wParam, IntPtr lParam);

        private static uint WM_CLOSE = 0x0010;

        private static IntPtr FindWindowForFile(string file_name)
        {
            // The title must match exactly, so the file name has to appear as Word shows it in its
            // caption, followed by the fixed suffix.
            string caption = file_name + " [Режим ограниченной функциональности] - Microsoft Word";
            return FindWindow("OpusApp", caption);
        }

        public static void FindAndCloseWindowForFile(string file_name)
        {
            IntPtr hwnd = FindWindowForFile(file_name);
            // No check is made on the handle before WM_CLOSE is sent.
            SendMessage(hwnd, WM_CLOSE, IntPtr.Zero, IntPtr.Zero);
        }

        public static bool FindAndResizeWindowForFile(string file_name)
        {
            Rectangle r = SystemInformation.VirtualScreen;
            // For example, a virtual screen 1920 pixels wide gives x = 1020, so the 900-pixel
            // window ends at the screen's right edge.
            return FindAndResizeWindowForFile(file_name, r.Width - 900, 900);
        }
        /// <summary>
        /// Метод позволяет перемесить найденное окно для указанного файла в заданные координаты, 
        /// изменив ширину окна на 900 пикселей
        /// </summary>
        /// <param name="file_name">Имя файла</param>
        /// <param name="x">Левая грани в пикселях</param>
        /// <returns>true если окно найдено и перемещено, и false в противном случае</returns>
        public static bool FindAndResizeWindowForFile(string file_name, int x)
        {
            return FindAndResizeWindowForFile(file_name, x, 900);
        }

        public static bool FindAndResizeWindowForFile(string file_name, int x, int Width)
        {
            IntPtr hwnd = FindWindowForFile(file_name);
            // Returns false when no window has this exact title.
            if (IntPtr.Zero == hwnd) return false;

            Rectangle r = SystemInformation.VirtualScreen;
            int h = r.Height - 100;
            // With SWP_NOZORDER set, SetWindowPos ignores the insert-after argument. The window
            // sits at y = 0 and is 100 pixels shorter than the virtual screen, so a height of 1080
            // gives 980.
            IntPtr ptr = SetWindowPos(hwnd, -1 /* HWND_TOPMOST */, x, 0, Width, h, SWP_SHOWWINDOW | SWP_NOZORDER);
            return true;
        }
    }
}
