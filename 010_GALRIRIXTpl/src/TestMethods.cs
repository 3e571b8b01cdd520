/*
 * Runs regression checks of a template package against stored reference outputs and reports a
 * Test.State for each test case. DoTest clears old artifacts, applies the test parameters to the
 * template and compares the reloaded result text with the case's reference. On a mismatch it
 * renders both RTF files to XPS, rasterizes the reference pages and has Test.Checkings compare the
 * result pages, writing a page description (doc.result.icd) when it differs. GetState later
 * rebuilds the state only from the files left in the result's folder, so those leftovers are the
 * shared record between the two. FixResults promotes the leftovers to references.
 */
using System;
using System.IO;
using System.Windows.Documents.Serialization;
using System.Windows;
using GALRIRIX.Tpl;
using GALRIRIX.Tpl.Parameter;
using GALRIRIX.Common;
using Applicator = GALRIRIX.Tpl.Applicator;


namespace GALRIRIX.Tpl
{
  public static class TestMethods
  {
    /// <summary>
    /// Deletes each file matching mask in the top level of path only; subfolders are not searched.
    /// </summary>
    static void DeleteFiles(String path, String mask)
    {
      String fn;
      String[] files = Directory.GetFiles(path, mask);

      for (int i0 = 0; i0 < files.Length; i0++)
      {
        fn = files[i0];
        File.Delete(fn);
      }
    }

    /// <summary>
    /// Any state not listed here, such as Undefined, falls through to the generic "undefined"
    /// label.
    /// </summary>
    public static String ToReadableString(this Test.State state)
    {
      switch (state)
      {
        case Test.State.Running : return "выполняется";
        case Test.State.Errors : return "ошибки";
        case Test.State.DifferentRtf : return "новый rtf";
        case Test.State.DifferentView : return "новый вид";
        case Test.State.Ok : return "ok";
        case Test.State.Deprecated : return "устарел";
      }

      return "неопределено";
    }

    /// <summary>
    /// The order of checks sets priority: log.xml outranks doc.result.icd, which outranks a
    /// leftover result RTF, so a folder holding both log.xml and doc.result.icd reads as Errors.
    /// </summary>
    public static Test.State GetState(this IPackage package, ITestCase test_case)
    {
      String dir_path = Path.GetDirectoryName(test_case.ResultPath);
      
      if (File.Exists(Path.Combine(dir_path, "log.xml")))
      {
        return Test.State.Errors;
      }
      if (File.Exists(Path.Combine(dir_path, "doc.result.icd")))
      {
        return Test.State.DifferentView;
      }
      if (File.Exists(Path.Combine(dir_path, "doc.result.rtf")))
      {
        return Test.State.DifferentRtf;
      }
      
      FileInfo etalon_rtf = new FileInfo(Path.Combine(dir_path, "doc.etalon.rtf"));
      FileInfo etalon_icd = new FileInfo(Path.Combine(dir_path, "doc.etalon.icd"));

      // With no leftovers but either reference missing, the case cannot be judged.
      if (!etalon_rtf.Exists || !etalon_icd.Exists)
      {
        return Test.State.Undefined;
      }

      FileInfo tpl = new FileInfo(package.FilePath);
      FileInfo json_txt = new FileInfo(Path.Combine(dir_path, "dat.json.txt"));

      // A reference older than the template file or the parameters file is stale; for example, a
      // template saved at 10:05 after doc.etalon.rtf was written at 10:00 gives Deprecated.
      if (etalon_rtf.LastWriteTime < tpl.LastWriteTime
        || etalon_rtf.LastWriteTime < json_txt.LastWriteTime
        || etalon_icd.LastWriteTime < tpl.LastWriteTime
        || etalon_icd.LastWriteTime < json_txt.LastWriteTime)
      {
        return Test.State.Deprecated;
      }


      return Test.State.Ok;
    }

    /// <summary>
    /// Clears every artifact of an earlier run so GetState never reads stale leftovers; the
    /// doc.etalon.rtf and doc.etalon.icd references match none of these masks and survive.
    /// </summary>
    public static void DeleteAllTestFiles(String dir_path)
    {
      DeleteFiles(dir_path, "*.png");
      DeleteFiles(dir_path, "*.xps");
      DeleteFiles(dir_path, "*.diff");
      DeleteFiles(dir_path, "*.result.rtf");
      DeleteFiles(dir_path, "*.result.icd");
      DeleteFiles(dir_path, "log.xml");
    }

    public static Test.State DoTest(this IPackage package, ITestCase test_case, Action<String> ShowMessage)
    {
      // Set before applying, so any date printing during Apply goes through Test.TimeProvider.
      stdFunctions.PrintDate.time_provider = new Test.TimeProvider();


      Applicator tpl_applicator = new Applicator();
      tpl_applicator.txtTemplate = package.Content;
      tpl_applicator.txtJsonParameters = JsonParserStringifier.Instance.Stringify(test_case.Parameters);

      String dir_path = Path.GetDirectoryName(test_case.ResultPath);

      // Clearing before applying means the files left afterwards come only from this run.
      DeleteAllTestFiles(dir_path);
      ShowMessage("Применяем тестовые параметры к шаблону");
      // Apply runs inside DoSafe, and its outcome is judged afterwards only through
      // tpl_applicator.Log.
      tpl_applicator.DoSafe(delegate()
      {
        tpl_applicator.Apply(test_case.Parameters, test_case.ResultPath);
      }

      );

      // Template errors are kept in log.xml, which GetState reads as Errors.
      if (tpl_applicator.Log.Count > 0)
      {
        using (var w = new StreamWriter(Path.Combine(dir_path, "log.xml")))
          new System.Xml.Serialization.XmlSerializer(typeof(Log)).Serialize(w, tpl_applicator.Log);
        return Test.State.Errors;
      }

      String etalon_rtf_path = Path.Combine(dir_path, "doc.etalon.rtf");
      String result_rtf_path = test_case.ResultPath;


      // The reloaded text is compared exactly with test_case.EtalonResult; with no reference text
      // the state is DifferentView, and the result RTF stays for FixResults to promote.
      String result_text = IPackageMembers.ReloadFiles(test_case);

      ShowMessage("Сравниваем полученный документ с эталонным");

      if (null == test_case.EtalonResult)
      {
        ShowMessage("Эталон отсутствует ..");
        return Test.State.DifferentView;
      }
      

      if (result_text == test_case.EtalonResult)
      {
        ShowMessage("Документы совпадают..");
        // Removing the result on a match leaves no leftovers, so GetState falls through to its
        // timestamp checks.
        File.Delete(test_case.ResultPath);
        return Test.State.Ok;
      }
      else
      {
        ShowMessage("Документы НЕ совпадают..");
      }

      return DoXpsTest(etalon_rtf_path, result_rtf_path, dir_path, ShowMessage);
    }

    /// <summary>
    /// The page (XPS) half of a check, kept apart so that the text half runs where WPF is absent.
    /// </summary>
    private static Test.State DoXpsTest(String etalon_rtf_path, String result_rtf_path, String dir_path, Action<String> ShowMessage)
    {
      // One page size serves both conversions, so the reference and the result are paginated
      // alike.
      Size size = XpsUtil.Instance.GetDefaultPrinterDefaultPageAlbumSize();

      XpsUtil util = XpsUtil.Create();

      util.WritingProgressChanged += delegate(object s, WritingProgressChangedEventArgs e)
      {
        if (WritingProgressChangeLevel.FixedPageWritingProgress == e.WritingLevel)
          ShowMessage("     страница " + e.Number);
      };

      String etalonXps = Path.Combine(dir_path, "doc.etalon.xps");
      ShowMessage("Создаём xps по эталонному файлу..");
      util.ConvertRtfToXps(etalon_rtf_path, etalonXps, size);
      ShowMessage("Разбиваем xps на растровые страницы..");
      // Only the reference XPS is split into PNG pages here; the result XPS goes to Test.Checkings
      // for comparison.
      util.SaveXpsPagesToImages(etalonXps, dir_path, "\\doc.page.", ".etalon.png");

      String resultXps = Path.Combine(dir_path, "doc.xps");
      ShowMessage("Создаём xps по файлу-результату..");
      util.ConvertRtfToXps(result_rtf_path, resultXps, size);


      return DoTest(resultXps, dir_path, ShowMessage);
    }

    /// <summary>
    /// Yields DifferentView, after writing doc.result.icd, when PreCheckXps finds strongly
    /// differing pages, when no reference description exists, or when the description differs. It
    /// yields DifferentRtf when the descriptions match, leaving the result RTF as the only
    /// leftover.
    /// </summary>
    private static Test.State DoTest(String xps_result_path, String dir_path, Action<String> ShowMessage)
    {
      String etalon_icd = Path.Combine(dir_path, "doc.etalon.icd");
      String result_icd = Path.Combine(dir_path, "doc.result.icd");


      ShowMessage("Сравниваем растровые страницы результата с эталонными..");
      Test.Checkings cs = new Test.Checkings();

      cs.CheckXpsPage += delegate(object s, WritingProgressChangedEventArgs e)
      {
        if (WritingProgressChangeLevel.FixedPageWritingProgress == e.WritingLevel)
          ShowMessage("     страница " + e.Number);
      };

      Boolean precheking_ok = cs.PreCheckXps(xps_result_path);
      // FixFileNames runs before ToXmlString, so the serialized description carries the adjusted
      // names used in the exact string comparison below.
      cs.FixFileNames();
      String result = cs.ToXmlString();

      if (!precheking_ok)
      {
        ShowMessage("Найдены сильно отличающиеся страницы..");
        File.WriteAllText(result_icd, result);
        return Test.State.DifferentView;
      }

      ShowMessage("Страницы не сильно отличаются..");


      if (!File.Exists(etalon_icd))
      {
        ShowMessage("Отсутствует файл с описанием страниц..");
        File.WriteAllText(result_icd, result);
        return Test.State.DifferentView;
      }

      String etalon = Applicator.ReadAllText(etalon_icd);

      if (etalon == result)
      {
        ShowMessage("Файл с описанием страниц совпадает с эталонным..");
        return Test.State.DifferentRtf;
      }

      ShowMessage("Сохраняем файл с описанием страниц, поскольку он отличается от эталонного..");
      File.WriteAllText(result_icd, result);

      return Test.State.DifferentView;
    }

    





    /// <summary>
    /// Accepts the current output as the new reference: the result RTF becomes doc.etalon.rtf and
    /// doc.result.icd becomes doc.etalon.icd. All other artifacts are then cleared, including
    /// log.xml.
    /// </summary>
    public static void FixResults(this ITestCase tc)
    {
      String dir_path = Path.GetDirectoryName(tc.ResultPath);
      String rtf_path = tc.ResultPath;

      FixResult(rtf_path, dir_path, "doc.etalon.rtf");


      String icd_path = Path.Combine(dir_path, "doc.result.icd");

      FixResult(icd_path, dir_path, "doc.etalon.icd");
      DeleteAllTestFiles(dir_path);
    }

    private static void FixResult(String result_path, String dir_path, String etalon_name)
    {
      String etalon_path = Path.Combine(dir_path, etalon_name);
      if (File.Exists(result_path))
      {
        // The old reference is moved aside first because File.Move fails when the target exists;
        // the backup is deleted once the new file is in place.
        String etalon_backup_path = etalon_path + ".old";
        if (File.Exists(etalon_path))
          File.Move(etalon_path, etalon_backup_path);
        File.Move(result_path, etalon_path);

        File.Delete(etalon_backup_path);
      }

      // Always touched, even with no new result, so the reference is newer than template and data
      // and is no longer Deprecated; a reference that was never made is left absent.
      if (File.Exists(etalon_path))
        File.SetLastWriteTimeUtc(etalon_path, DateTime.UtcNow);
    }
  }
}
