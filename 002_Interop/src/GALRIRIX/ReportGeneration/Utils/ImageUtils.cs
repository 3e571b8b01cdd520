/*
 * Makes the trial watermark image and removes it afterwards. GetWatermarkPath writes a new PNG to
 * the temp folder and returns its path; the caller deletes that file with
 * DeleteWatermarkImageAfterGeneration.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;

namespace GALRIRIX.ReportGeneration.Utils
{
    public static class ImageUtils
    {
        public const string WatermarkText = "Пробная версия";

        /// <summary>Draws the trial watermark (grey diagonal text on a transparent A4-shaped PNG) to a temp file.</summary>
        public static string GetWatermarkPath()
        {
            // The Guid adds 32 hex digits, so each call gets its own file and concurrent reports
            // do not overwrite each other's watermark.
            var path = Path.Combine(Path.GetTempPath(), "watermark-" + Guid.NewGuid().ToString("N") + ".png");
            // 595 by 842 is the A4 page size in points.
            using (var bmp = new Bitmap(595, 842))
            using (var g = Graphics.FromImage(bmp))
            using (var font = new Font(FontFamily.GenericSansSerif, 56, FontStyle.Bold, GraphicsUnit.Pixel))
            using (var brush = new SolidBrush(Color.FromArgb(70, 128, 128, 128)))
            {
                g.Clear(Color.Transparent);
                g.SmoothingMode = SmoothingMode.AntiAlias;
                // The origin moves to the centre before rotating, and the text is drawn at minus
                // half its measured size, so the rotated text stays centred on the page.
                g.TranslateTransform(bmp.Width / 2f, bmp.Height / 2f);
                g.RotateTransform(-55);
                var size = g.MeasureString(WatermarkText, font);
                g.DrawString(WatermarkText, font, brush, -size.Width / 2, -size.Height / 2);
                bmp.Save(path, ImageFormat.Png);
            }
            return path;
        }

        public static void DeleteWatermarkImageAfterGeneration(string path)
        {
            // Does nothing if the file is already gone.
            if (File.Exists(path)) File.Delete(path);
        }
    }
}
