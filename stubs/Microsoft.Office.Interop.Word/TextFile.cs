// Part of the Word and Excel stand-ins (compiled into both): a document file's bytes as text, in the charset its
// head names (an HTML meta charset), else UTF-8, without a byte-order mark.
using System;
using System.Text;
using System.Text.RegularExpressions;

namespace Microsoft.Office.Interop
{
    internal static class TextFile
    {
        internal static string Decode(byte[] bytes)
        {
            string head = Encoding.ASCII.GetString(bytes, 0, Math.Min(bytes.Length, 1024));
            Match cs = Regex.Match(head, @"charset\s*=\s*[""']?([\w-]+)", RegexOptions.IgnoreCase);
            Encoding enc = Encoding.UTF8;
            if (cs.Success) try { enc = Encoding.GetEncoding(cs.Groups[1].Value); } catch (ArgumentException) { }
            return enc.GetString(bytes).TrimStart('\uFEFF');
        }
    }
}
