/*
 * Decides whether the running Word can export PDF.
 */
using System.Globalization;
using Word = Microsoft.Office.Interop.Word;

namespace GALRIRIX.ReportGeneration.Utils
{
    public static class OfficeUtils
    {
        /// <summary>Word exports PDF from Office 2007 (version 12) on.</summary>
        public static bool CheckOfficeVersionUsingCom(Word.Application application)
        {
            // The version is parsed invariantly, so "12.0" reads as 12 under any culture; a
            // version that will not parse counts as too old.
            return double.TryParse(application.Version, NumberStyles.Float, CultureInfo.InvariantCulture, out var version) && version >= 12;
        }
    }
}
