/*
 * Resolves the file locations the bankruptcy report uses: the page and image files under the
 * assembly's html/Bankrupsy folder, and a storage folder under the public Documents folder that is
 * created on first use. GetImageFilesPath feeds DocumentWriter's image copying, and
 * GetGalririxFaUserStoragePath is where finished documents are saved.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Reflection;

namespace GALRIRIX.AMANG.UI.SBankrupsy
{
    public class BankrupsyPathHelper
    {
        private static string GetAssemblyPath()
        {
            return Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
        }

        private static string GetHtmlSectionPath()
        {
            return Path.Combine(GetAssemblyPath(), "html");
        }

        private static string GetBankrupsySectopnPath()
        {
            return Path.Combine(GetHtmlSectionPath(), "Bankrupsy");
        }

        /// <summary>
        /// Also creates the storage folder if needed and prints its path. The returned page path is
        /// &lt;assembly folder&gt;/html/Bankrupsy/index-fa.html.
        /// </summary>
        public static string GetFaIndexPath()
        {
            var userStoragePath = GetGalririxFaUserStoragePath();
            Console.WriteLine(userStoragePath);

            return Path.Combine(GetBankrupsySectopnPath(), @"index-fa.html");
        }

        /// <summary>
        /// Cuts the current directory at the first "src" text, even inside a longer folder name,
        /// and appends src. A working directory of C:\work\src\app\bin gives C:\work\src, and a
        /// directory with no src at all gets src appended.
        /// </summary>
        private static string GetSrcFolderPath()
        {
           var currentDirectory = Directory.GetCurrentDirectory();

            var pathArray = currentDirectory.Split(new[] { @"src" }, StringSplitOptions.None);

            Console.WriteLine(currentDirectory);

            return Path.Combine(pathArray[0], @"src");
        }

        /// <summary>
        /// Fixed local debug address with a query naming the report to edit.
        /// </summary>
        public static string GetMockIndexFilePath()
        {
            const string currentUrl = @"http://localhost:55785/";
            const string indexPath = @"index.web.debug.html?edit=fa.REPORT_master_conc.conc_full_json";

            return currentUrl + indexPath;
        }

        /// <summary>
        /// Keys gmat and prirost map to css/images/gmat.png and css/images/prirost.png under the
        /// Bankrupsy folder; the files are not checked for existence.
        /// </summary>
        public static Dictionary<string, string> GetImageFilesPath()
        {
            var bankrupsySectionPath = GetBankrupsySectopnPath();

            var cssFolder = Path.Combine(bankrupsySectionPath, "css");
            var cssImagesFolder = Path.Combine(cssFolder, "images");
            var gmatImagePath = Path.Combine(cssImagesFolder, "gmat.png");
            var prirostImagePath = Path.Combine(cssImagesFolder, "prirost.png");

            var fileDictonary = new Dictionary<string, string> {{"gmat", gmatImagePath}, {"prirost", prirostImagePath}};

            return fileDictonary;
        }
        #region User paths
        /// <summary>
        /// Two levels above the Personal folder, so C:\Users\&lt;user&gt;\Documents gives C:\Users.
        /// The result is empty when the folder has fewer than two ancestors.
        /// </summary>
        private static string GetUsersPath()
        {
            var userPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
            var di = new DirectoryInfo(userPath);
            if (di.Parent?.Parent != null)
            {
                return di.Parent.Parent.FullName;
            }

            return string.Empty;
        }

        private static string GetPublicPath()
        {
            // %Public% where the system sets it (Windows), as FaSettings' storage folder does.
            return Environment.GetEnvironmentVariable("Public") ?? Path.Combine(GetUsersPath(), "Public");
        }

        private static string GetDocumentsPath()
        {
            return Path.Combine(GetPublicPath(), "Documents");
        }

        /// <summary>
        /// The storage folder is Public\Documents plus the application's folder name, created when
        /// absent; CreateDirectory also makes any missing parent folders.
        /// </summary>
        public static string GetGalririxFaUserStoragePath()
        {
            var documnetPath = GetDocumentsPath();

            var galririxFaFolderPath = Path.Combine(documnetPath, "Ixralio Финанализ");

            if (!Directory.Exists(galririxFaFolderPath))
            {
                Directory.CreateDirectory(galririxFaFolderPath);
            }

            return galririxFaFolderPath;
        }
        #endregion
    }
}
