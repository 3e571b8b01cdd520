/*
 * Loads a template package from an RTF file plus a sibling ".tpl" directory. That directory holds
 * test cases under "tests", a passport "info.xml" and time-stamped backups under "backups".
 * Extension methods on IPackage derive each of these paths from FilePath, write the passport back,
 * reload content from disk and add backups. FilePath must therefore be set before any helper runs.
 * For "C:\t\report.rtf" the package directory is "C:\t\report.tpl".
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Linq;

namespace GALRIRIX
{
    public class TemplatePackage : Tpl.IPackage
    {
        #region IPackage Members

        public string Name { get; set; }

        public string Content { get; set; }

        public Tpl.TestCases TestCases { get; set; }

        public string FilePath { get; set; }

        /// <summary>
        /// The interface setter casts, so only a TestCases instance can be assigned through
        /// IPackage.
        /// </summary>
        Tpl.ITestCases Tpl.IPackage.TestCases { get => TestCases; set => TestCases = (Tpl.TestCases)value; }

        #endregion

        public static TemplatePackage LoadFromFile(string rtf_file_path)
        {
            TemplatePackage template_package = new TemplatePackage();

            template_package.FilePath = rtf_file_path;
            // The name defaults to the file name without extension. A passport with a non-empty
            // Name overrides it below.
            template_package.Name = Path.GetFileNameWithoutExtension(rtf_file_path);

            template_package.Content = Tpl.Applicator.ReadAllText(rtf_file_path);

            string package_path = template_package.BuildPackagePath();
            string test_case_path = Path.Combine(package_path, "tests");
            // A missing tests directory gives an empty collection rather than an error.
            template_package.TestCases = Tpl.TestCases.LoadFromDirectory(test_case_path);

            string passport_path = Path.Combine(package_path, "info.xml");
            if (File.Exists(passport_path))
            {
                Tpl.Passport passport = Tpl.Passport.ReadFromXmlFile(passport_path);
                if (!string.IsNullOrEmpty(passport.Name))
                {
                    template_package.Name = passport.Name;
                }

                // The default is matched by test case name. If no case has that name, null is
                // stored and the Default getter falls back to the first case.
                if (!string.IsNullOrEmpty(passport.DefaultTestCaseName))
                {
                    ((Tpl.ITestCases)template_package.TestCases).Default = template_package.TestCases.FirstOrDefault<Tpl.ITestCase>(tc => tc.Name == passport.DefaultTestCaseName);
                }
            }

            return template_package;
        }

    }

    public static class IPackageMembers
    {
        /// <summary>
        /// Rewrites info.xml from the current Name and default test case, keeping any Description
        /// already in the file. Because Default falls back to the first case, that case's name is
        /// stored even if no default was chosen. The package directory must already exist, since
        /// the file is written without creating it.
        /// </summary>
        public static void StorePassport(this Tpl.IPackage package)
        {
            Tpl.ITestCases test_cases = package.TestCases;
            Tpl.Passport passport = new Tpl.Passport();

            passport.Name = package.Name;

            if (null != test_cases.Default)
            {
                passport.DefaultTestCaseName = test_cases.Default.Name;
            }

            string package_path = package.BuildPackagePath();
            string passport_path = Path.Combine(package_path, "info.xml");
            if (File.Exists(passport_path)) passport.Description = Tpl.Passport.ReadFromXmlFile(passport_path).Description;

            passport.WriteToXmlFile(passport_path);
        }

        /// <summary>
        /// Reloads the expected result from the test case's directory (null when there is none)
        /// and returns the current result text, which must exist.
        /// </summary>
        public static string ReloadFiles(this Tpl.ITestCase tc)
        {
            // The etalon file is looked for in the same directory as the result file.
            var dir = Path.GetDirectoryName(tc.ResultPath);
            var from_etalon_file = Path.Combine(dir, "doc.etalon.rtf");
            tc.EtalonResult = File.Exists(from_etalon_file) ? Tpl.Applicator.ReadAllText(from_etalon_file) : null;
            return Tpl.Applicator.ReadAllText(tc.ResultPath);
        }

        public static void ReloadTemplate(this Tpl.IPackage package)
        {
            package.Content = Tpl.Applicator.ReadAllText(package.FilePath);
        }

        public static string BuildPackagePath(this Tpl.IPackage package)
        {
            string file_path = package.FilePath;
            string dir_path = Path.GetDirectoryName(file_path);
            // For "C:\t\report.rtf" this gives "C:\t\report.tpl".
            return Path.Combine(dir_path, Path.GetFileNameWithoutExtension(file_path) + ".tpl");
        }

        public static string BuildBackupPath(this Tpl.IPackage package)
        {
            string file_path = package.FilePath;
            string dir_path = Path.GetDirectoryName(file_path);
            string package_path = package.BuildPackagePath();
            return Path.Combine(package_path, "backups");
        }

        /// <summary>
        /// Returns backups newest first by last write time. Directory.GetFiles throws if the
        /// backups directory is missing, which is why SafeMakeBackup creates it first.
        /// </summary>
        public static IEnumerable<FileInfo> GetBackups(this Tpl.IPackage package)
        {
            string backup_path = package.BuildBackupPath();
            string[] backup_names = Directory.GetFiles(backup_path);
            return backup_names.Select(bp => new FileInfo(bp)).OrderByDescending(fi => fi.LastWriteTime);
        }

        /// <summary>
        /// Adds a backup only when the file's current text differs from the newest backup, so
        /// repeated calls on an unchanged file add nothing. The first call in an empty folder
        /// always writes one.
        /// </summary>
        public static void SafeMakeBackup(this Tpl.IPackage package)
        {
            string backup_path = package.BuildBackupPath();
            if (!Directory.Exists(backup_path))
            {
                Directory.CreateDirectory(backup_path);
            }

            string active_content_text = Tpl.Applicator.ReadAllText(package.FilePath);

            FileInfo backup_info = package.GetBackups().FirstOrDefault();
            string last_backup_text = null;
            if (null != backup_info)
            {
                last_backup_text = Tpl.Applicator.ReadAllText(backup_info.FullName);
            }

            if (active_content_text != last_backup_text)
            {
                // The backup name is produced by Applicator.PrepareTemporaryRtfFile from the "b"
                // prefix and the current time.
                string backup_file = Tpl.Applicator.PrepareTemporaryRtfFile(Path.Combine(backup_path, "b"), DateTime.Now);
                File.WriteAllText(backup_file, active_content_text);
            }
        }
    }
}
