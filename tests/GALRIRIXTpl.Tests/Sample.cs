/*
 * Copies the sample folder next to the test binaries into a new, uniquely named temp folder and
 * returns the path of the copied letter.rtf; Case1 derives a test-case folder from such a path.
 */
using System;
using System.IO;

namespace GALRIRIXTpl.Tests
{
    // A fresh copy of the shipped sample package (010_GALRIRIXTpl/sample) in a temp folder.
    static class Sample
    {
        public static string Copy()
        {
            string from = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../010_GALRIRIXTpl/sample"));
            string to = Path.Combine(Path.GetTempPath(), "tpl-" + Guid.NewGuid().ToString("N"));
            // Folders are created before any file is copied, since File.Copy needs the target
            // folder to exist.
            foreach (string dir in Directory.GetDirectories(from, "*", SearchOption.AllDirectories))
                Directory.CreateDirectory(dir.Replace(from, to));
            // Creates the root too, for a sample with no subfolders.
            Directory.CreateDirectory(to);
            foreach (string file in Directory.GetFiles(from, "*", SearchOption.AllDirectories))
                File.Copy(file, file.Replace(from, to));
            return Path.Combine(to, "letter.rtf");
        }

        public static string Case1(string tpl)
        {
            return Path.Combine(Path.GetDirectoryName(tpl), "letter.tpl", "tests", "case1");
        }
    }
}
