/*
 * Builds absolute paths to the HTML pages and images in an "html" folder beside the executing
 * assembly. Private helpers each add one section folder (Deals, Master, Registration,
 * ReportGenerator), and the public methods append a page name, e.g. GetFaIndexPath gives
 * "<assembly folder>\html\Deals\index-fa.html". No method checks that the file exists.
 */
using System.Collections.Generic;
using System.IO;
using System.Reflection;

namespace Interop.Services
{
    public class InteropPathHelper
    {
        private static string GetAssemblyPath()
        {
            return Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
        }

        private static string GetHtmlSectionPath()
        {
            return Path.Combine(GetAssemblyPath(), "html");
        }

        private static string GetDealsSectionPath()
        {
            return Path.Combine(GetHtmlSectionPath(), "Deals");
        }

        private static string GetMasterSectopnPath()
        {
            return Path.Combine(GetHtmlSectionPath(), "Master");
        }

        private static string GetRegistrationSectionPath()
        {
            return Path.Combine(GetHtmlSectionPath(), "Registration");
        }

        private static string GetReportSectionPath()
        {
            return Path.Combine(GetHtmlSectionPath(), "ReportGenerator");
        }

        public static string GetFaIndexPath()
        {
            return Path.Combine(GetDealsSectionPath(), "index-fa.html");
        }

        public static string GetMasterIndexPath()
        {
            return Path.Combine(GetMasterSectopnPath(), "index.html");
        }

        public static string GetReportIndexPath()
        {
            return Path.Combine(GetReportSectionPath(), "index.doc.html");
        }

        public static string GetRegistrationIndexPath()
        {
           // Registration pages sit one folder deeper: "<assembly
           // folder>\html\Registration\registration\index.html".
           return Path.Combine( Path.Combine(GetRegistrationSectionPath(), "registration"), "index.html");
        }

        /// <summary>
        /// Builds a new dictionary on each call, always holding both keys "gmat" and "prirost" and
        /// pointing into "html\Deals\css\images". BaseDocumentWriter looks up these two keys to
        /// copy the report images.
        /// </summary>
        public static Dictionary<string, string> GetImageFilesPath()
        {
            var imageFolderPath = Path.Combine(Path.Combine(GetDealsSectionPath(), "css"), "images");
            var gmatFilePath = Path.Combine(imageFolderPath, "gmat.png");
            var prirostFilePath = Path.Combine(imageFolderPath, "prirost.png");

            return new Dictionary<string, string>
            {
                {"gmat", gmatFilePath },
                {"prirost", prirostFilePath }
            };
        }
    }
}
