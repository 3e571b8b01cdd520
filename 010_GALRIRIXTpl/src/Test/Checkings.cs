using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Documents.Serialization;
using System.Xml.Serialization;

namespace GALRIRIX.Tpl.Test
{
  /// <summary>
  /// The check of one page image; FailDescription is null when the page matches its etalon.
  /// </summary>
  public class Checking : IChecking
  {
    public String CheckedFile { get; set; }
    public String FailDescription { get; set; }
  }

  /// <summary>
  /// Page-by-page check of a result XPS against the etalon page images doc.page.N.etalon.png
  /// beside it. The serialised list is the page description (.icd) of a test case.
  /// </summary>
  public class Checkings
  {
    /// <summary>Share of differing pixels above which a page differs strongly.</summary>
    const double StrongDifference = 0.01;

    [XmlElement("Page")]
    public List<Checking> Pages = new List<Checking>();

    public event WritingProgressChangedEventHandler CheckXpsPage;

    /// <summary>
    /// Renders the result pages to doc.page.N.result.png and compares each with its etalon page.
    /// Returns false when a page is missing on either side, differs in size, or differs strongly.
    /// </summary>
    public Boolean PreCheckXps(String xps_path)
    {
      String dir_path = Path.GetDirectoryName(xps_path);
      XpsUtil.Create().SaveXpsPagesToImages(xps_path, dir_path, Path.DirectorySeparatorChar + "doc.page.", ".result.png");

      Boolean ok = true;
      for (int n = 1; ; n++)
      {
        String result = Path.Combine(dir_path, "doc.page." + n + ".result.png");
        String etalon = Path.Combine(dir_path, "doc.page." + n + ".etalon.png");
        if (!File.Exists(result) && !File.Exists(etalon)) break;
        if (CheckXpsPage != null)
          CheckXpsPage(this, new WritingProgressChangedEventArgs(WritingProgressChangeLevel.FixedPageWritingProgress, n, 0, null));

        Checking c = new Checking() { CheckedFile = result };
        if (!File.Exists(result)) { c.FailDescription = "страница отсутствует в результате"; ok = false; }
        else if (!File.Exists(etalon)) { c.FailDescription = "страница отсутствует в эталоне"; ok = false; }
        else
        {
          double share;
          c.FailDescription = ComparePages(etalon, result, out share);
          if (share > StrongDifference) ok = false;
        }
        Pages.Add(c);
      }
      return ok;
    }

    /// <summary>
    /// Gives null for equal images, else the number of differing pixels; share is their part of
    /// the page (1 when the sizes differ).
    /// </summary>
    static String ComparePages(String etalon_png, String result_png, out double share)
    {
      using (Bitmap a = new Bitmap(etalon_png))
      using (Bitmap b = new Bitmap(result_png))
      {
        share = 1;
        if (a.Size != b.Size)
          return String.Format("размер страницы {0}x{1} вместо {2}x{3}", b.Width, b.Height, a.Width, a.Height);
        int[] pa = Pixels(a), pb = Pixels(b);
        int diff = 0;
        for (int i = 0; i < pa.Length; i++)
          if (pa[i] != pb[i]) diff++;
        share = (double)diff / pa.Length;
        return diff == 0 ? null : String.Format("отличается пикселей: {0}", diff);
      }
    }

    static int[] Pixels(Bitmap bmp)
    {
      BitmapData data = bmp.LockBits(new Rectangle(Point.Empty, bmp.Size), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
      try
      {
        int[] pixels = new int[bmp.Width * bmp.Height];
        for (int y = 0; y < bmp.Height; y++)
          Marshal.Copy(data.Scan0 + y * data.Stride, pixels, y * bmp.Width, bmp.Width);
        return pixels;
      }
      finally
      {
        bmp.UnlockBits(data);
      }
    }

    /// <summary>Keeps only the file names, so the description does not depend on the folder.</summary>
    public void FixFileNames()
    {
      foreach (Checking c in Pages)
        c.CheckedFile = Path.GetFileName(c.CheckedFile);
    }

    public String ToXmlString()
    {
      XmlSerializer xs = new XmlSerializer(typeof(Checkings));
      using (StringWriter w = new StringWriter())
      {
        xs.Serialize(w, this);
        return w.ToString();
      }
    }
  }
}
