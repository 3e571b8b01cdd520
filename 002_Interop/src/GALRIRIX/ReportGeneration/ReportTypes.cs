using System.IO;
using System.Linq;

namespace GALRIRIX.ReportGeneration
{
    public enum ReportTypes
    {
        Report,
        Annotation
    }

    public static class FileUtils
    {
        /// <summary>Replaces every character not allowed in a file name (on Windows or here) with the replacement.</summary>
        public static string FixedFileName(string name, string replacement)
        {
            var bad = Path.GetInvalidFileNameChars().Concat(new[] { '\\', '/', ':', '*', '?', '"', '<', '>', '|' }).ToArray();
            return string.Concat(name.Select(c => bad.Contains(c) ? replacement : c.ToString()));
        }
    }
}
