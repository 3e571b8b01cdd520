// Stand-in for Microsoft.Office.Interop.Word (Microsoft Word's COM interop assembly), which is not served here and
// whose host program does not run on Linux. It holds only the types and members the project calls, and does their
// plain work in memory: open, fields, bookmarks, ranges, table rows, find/replace, save-as writing a file, quit.
//
// A document is a string of characters the way Word keeps it: "\r" ends a paragraph, a field is
// "\x13" code "\x14" result "\x15", a table cell ends with "\r\a" and so does a row, "\x01" is an inline picture.
// Files it reads and writes (.doc/.dot, any name) are UTF-8 text in a small plain mark-up:
//   a line is a paragraph;  {MERGEFIELD NAME \* MERGEFORMAT|«NAME»} is a field (code|result);
//   [#NAME] … [/NAME] is a bookmark;  a line |cell|cell| is a table row;  [@base64@] is a picture.
// HTML and RTF files are read as text (paragraphs, table cells by tabs); wdFormatHTML, wdFormatText and wdFormatPDF
// write HTML, text and a plain PDF.
// `CreateObject("Word.Application")` finds ApplicationClass by its ProgId.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;

namespace Microsoft.Office.Interop.Word
{
    public enum WdSaveFormat { wdFormatDocument = 0, wdFormatTemplate = 1, wdFormatText = 2, wdFormatRTF = 6, wdFormatHTML = 8, wdFormatFilteredHTML = 10, wdFormatPDF = 17 }
    public enum WdViewType { wdNormalView = 1, wdPrintView = 3, wdPageView = 3 }
    public enum WdFindWrap { wdFindStop = 0, wdFindContinue = 1 }
    public enum WdReplace { wdReplaceNone = 0, wdReplaceAll = 2 }
    public enum WdFieldType { wdFieldEmpty = -1, wdFieldMergeField = 59 }
    public enum WdAlertLevel { wdAlertsAll = -1, wdAlertsNone = 0 }
    public enum WdCompareDestination { wdCompareDestinationOriginal = 0 }
    public enum WdGranularity { wdGranularityWordLevel = 1 }

    public delegate void ApplicationEvents2_DocumentBeforeSaveEventHandler(Document Doc, ref bool SaveAsUI, ref bool Cancel);

    public class Application
    {
        public Options Options { get; } = new Options();
        public Template NormalTemplate { get; } = new Template();
        public bool ScreenUpdating { get; set; } = true;
        public WdAlertLevel DisplayAlerts { get; set; } = WdAlertLevel.wdAlertsAll;
        public Documents Documents { get; }
        public event ApplicationEvents2_DocumentBeforeSaveEventHandler DocumentBeforeSave;
        /// <summary>False once Quit has run.</summary>
        public bool Running { get; private set; } = true;
        private bool _visible;

        public Application() { Documents = new Documents(this); }

        public bool Visible
        {
            get { return _visible; }
            set { _visible = value; if (value) foreach (Document d in Documents) d.Shown(); }
        }
        public string Version { get { return "16.0"; } }
        public Document ActiveDocument { get { return Documents.Count > 0 ? Documents.Item(Documents.Count) : null; } }
        public Selection Selection { get { return ActiveDocument?.Selection; } }
        public void Activate() { }

        public void Quit(ref object SaveChanges, ref object OriginalFormat, ref object RouteDocument)
        {
            object none = Type.Missing;
            foreach (Document d in Documents.Cast<Document>().ToList()) d.Close(ref SaveChanges, ref none, ref none);
            Running = false;
        }

        internal bool BeforeSave(Document doc)
        {
            bool ui = false, cancel = false;
            DocumentBeforeSave?.Invoke(doc, ref ui, ref cancel);
            return !cancel;
        }

        /// <summary>Word-level comparison: a new document with deleted words as [-w-] and inserted ones as [+w+].</summary>
        public Document CompareDocuments(Document OriginalDocument, Document RevisedDocument, WdCompareDestination Destination,
            WdGranularity Granularity, bool CompareFormatting, bool CompareCaseChanges, bool CompareWhitespace, bool CompareTables,
            bool CompareHeaders, bool CompareFootnotes, bool CompareTextboxes, bool CompareFields, bool CompareComments,
            bool CompareMoves, string RevisedAuthor, bool IgnoreAllComparisonWarnings)
        {
            string[] a = OriginalDocument.PlainText().Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            string[] b = RevisedDocument.PlainText().Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            var l = new int[a.Length + 1, b.Length + 1];
            for (int i = a.Length - 1; i >= 0; i--)
                for (int j = b.Length - 1; j >= 0; j--)
                    l[i, j] = a[i] == b[j] ? l[i + 1, j + 1] + 1 : Math.Max(l[i + 1, j], l[i, j + 1]);
            var words = new List<string>();
            int x = 0, y = 0;
            while (x < a.Length || y < b.Length)
                if (x < a.Length && y < b.Length && a[x] == b[y]) { words.Add(a[x]); x++; y++; }
                else if (y < b.Length && (x == a.Length || l[x, y + 1] >= l[x + 1, y])) words.Add("[+" + b[y++] + "+]");
                else words.Add("[-" + a[x++] + "-]");
            Document d = Documents.Create(string.Join(" ", words) + "\r");
            if (Visible) d.Shown();
            return d;
        }
    }

    [ProgId("Word.Application")]
    public class ApplicationClass : Application { }

    public class Options
    {
        public bool Pagination { get; set; } = true;
        public bool ConfirmConversions { get; set; } = true;
    }

    public class Template { public bool Saved { get; set; } = true; }

    public class Documents : IEnumerable
    {
        private readonly Application _app;
        private readonly List<Document> _docs = new List<Document>();
        private int _untitled;
        internal Documents(Application app) { _app = app; }

        public int Count { get { return _docs.Count; } }
        public Document Item(int index) { return _docs[index - 1]; }
        public IEnumerator GetEnumerator() { return _docs.ToList().GetEnumerator(); }
        internal void Remove(Document d) { _docs.Remove(d); }

        internal Document Create(string text)
        {
            var d = new Document(_app, text) { FullName = "Document" + (++_untitled), Saved = false };
            _docs.Add(d);
            return d;
        }

        public Document Open(object FileName, object ConfirmConversions = null, object ReadOnly = null, object AddToRecentFiles = null)
        {
            string path = Path.GetFullPath(FileName.ToString());
            if (!File.Exists(path)) throw new COMException("Word could not find the file " + path);
            var d = Document.Load(_app, path);
            d.FullName = path;
            d.ReadOnly = ReadOnly is bool && (bool)ReadOnly;
            _docs.Add(d);
            if (_app.Visible) d.Shown();
            return d;
        }

        public Document Open(ref object FileName, ref object ConfirmConversions, ref object ReadOnly, ref object AddToRecentFiles,
            ref object PasswordDocument, ref object PasswordTemplate, ref object Revert, ref object WritePasswordDocument,
            ref object WritePasswordTemplate, ref object Format, ref object Encoding, ref object Visible)
        {
            return Open(FileName, ConfirmConversions, ReadOnly, AddToRecentFiles);
        }

        public Document Open(ref object FileName, ref object ConfirmConversions, ref object ReadOnly, ref object AddToRecentFiles,
            ref object PasswordDocument, ref object PasswordTemplate, ref object Revert, ref object WritePasswordDocument,
            ref object WritePasswordTemplate, ref object Format, ref object Encoding, ref object Visible,
            ref object OpenAndRepair, ref object DocumentDirection, ref object NoEncodingDialog, ref object XMLTransform)
        {
            return Open(FileName, ConfirmConversions, ReadOnly, AddToRecentFiles);
        }

        /// <summary>A new untitled document; its content is a copy of Template when one is given.</summary>
        public Document Add(ref object Template, ref object NewTemplate, ref object DocumentType, ref object Visible)
        {
            var d = Create("\r");
            if (Template is string)
            {
                var src = Document.Load(_app, Path.GetFullPath((string)Template));
                d.Replace(new Range(d, 0, d.Text.Length), src);
            }
            if (_app.Visible) d.Shown();
            return d;
        }
    }

    public class Window
    {
        public string Caption { get; set; } = "";
        public View View { get; } = new View();
    }

    public class View { public WdViewType Type { get; set; } = WdViewType.wdPrintView; }

    public class Document
    {
        private readonly Application _app;
        internal string Text = "";
        internal readonly List<Range> Anchors = new List<Range>();
        internal readonly List<Field> FieldList = new List<Field>();
        internal readonly List<Range> RowList = new List<Range>();
        internal readonly Dictionary<string, Range> BookmarkList = new Dictionary<string, Range>(StringComparer.OrdinalIgnoreCase);
        internal readonly List<KeyValuePair<Range, byte[]>> Pictures = new List<KeyValuePair<Range, byte[]>>();
        private WdSaveFormat _format = WdSaveFormat.wdFormatDocument;

        internal Document(Application app, string text)
        {
            _app = app;
            Text = text;
            Selection = new Selection(this);
        }

        public string FullName { get; internal set; }
        public string Name { get { return Path.GetFileName(FullName); } }
        public bool Saved { get; set; } = true;
        public bool ReadOnly { get; internal set; }
        public Window ActiveWindow { get; } = new Window();
        public Application Application { get { return _app; } }
        public Selection Selection { get; }
        public Bookmarks Bookmarks { get { return new Bookmarks(this); } }
        public Fields Fields { get { return new Fields(this); } }
        public Range Content { get { return new Range(this, 0, Text.Length); } }

        public Range Range(ref object Start, ref object End)
        {
            int s = Start is int ? (int)Start : 0;
            int e = End is int ? (int)End : Text.Length;
            return new Range(this, Math.Max(0, s), Math.Min(Text.Length, Math.Max(s, e)));
        }

        internal void Shown()
        {
            Console.Error.WriteLine("[Word stand-in] shows \"{0}\" ({1})", ActiveWindow.Caption, FullName);
        }

        public void Save()
        {
            if (ReadOnly) throw new COMException("This document is read-only: " + FullName);
            if (!_app.BeforeSave(this)) return;
            Write(FullName, _format);
        }

        public void SaveAs(object FileName, object FileFormat = null)
        {
            if (!_app.BeforeSave(this)) return;
            string path = Path.GetFullPath(FileName.ToString());
            _format = FileFormat == null || FileFormat == Type.Missing ? WdSaveFormat.wdFormatDocument : (WdSaveFormat)Convert.ToInt32(FileFormat);
            Write(path, _format);
            FullName = path;
            ReadOnly = false;
        }

        public void SaveAs(ref object FileName, ref object FileFormat, ref object LockComments, ref object Password,
            ref object AddToRecentFiles, ref object WritePassword, ref object ReadOnlyRecommended, ref object EmbedTrueTypeFonts,
            ref object SaveNativePictureFormat, ref object SaveFormsData, ref object SaveAsAOCELetter)
        {
            SaveAs(FileName, FileFormat);
        }

        public void Close(ref object SaveChanges, ref object OriginalFormat, ref object RouteDocument)
        {
            if (SaveChanges is bool && (bool)SaveChanges && !Saved) Save();
            _app.Documents.Remove(this);
        }

        // ---- edits: every range the document handed out follows the text, as Word's do ----

        /// <summary>Replaces the text of r and shifts every other range; r then covers the new text.</summary>
        internal void Replace(Range r, string value)
        {
            bool keep = r.KeepStarts;
            int s = r.Start, e = r.End, n = value.Length, d = n - (e - s);
            Text = Text.Substring(0, s) + value + Text.Substring(e);
            foreach (Range a in Anchors)
            {
                if (a == r) continue;
                a.Start = Map(a.Start, !keep, s, e, n, d);
                a.End = Math.Max(a.Start, Map(a.End, false, s, e, n, d));
            }
            r.End = s + n;
            FieldList.RemoveAll(f => f.Whole.End - f.Whole.Start < 2);
            RowList.RemoveAll(x => x.End == x.Start);
            Pictures.RemoveAll(p => p.Key.End == p.Key.Start);
            Saved = false;
        }

        private static int Map(int p, bool isStart, int s, int e, int n, int d)
        {
            if (p > e || (p == e && (e > s || isStart))) return p + d;
            if (p == s) return p;
            if (p > s) return isStart ? s : s + n;
            return p;
        }

        /// <summary>Replaces r with the content of another document, bringing its fields, bookmarks, rows and pictures.</summary>
        internal void Replace(Range r, Document src)
        {
            int at = r.Start;
            Replace(r, src.Text);
            Func<Range, Range> move = x => new Range(this, at + Math.Min(x.Start, r.End - at), at + Math.Min(x.End, r.End - at));
            foreach (Field f in src.FieldList) FieldList.Add(new Field(this, move(f.Whole)));
            foreach (var b in src.BookmarkList) BookmarkList[b.Key] = move(b.Value);
            foreach (Range x in src.RowList) RowList.Add(move(x));
            foreach (var p in src.Pictures) Pictures.Add(new KeyValuePair<Range, byte[]>(move(p.Key), p.Value));
            FieldList.Sort((x, y) => x.Whole.Start.CompareTo(y.Whole.Start));
            RowList.Sort((x, y) => x.Start.CompareTo(y.Start));
        }

        // ---- reading ----

        internal static Document Load(Application app, string path)
        {
            byte[] bytes = File.ReadAllBytes(path);
            string text = TextFile.Decode(bytes);
            string ext = Path.GetExtension(path).ToLowerInvariant();
            if (ext == ".htm" || ext == ".html" || Regex.IsMatch(text, @"^\s*<(!doctype\s+)?html", RegexOptions.IgnoreCase))
                return new Document(app, FromHtml(text)) { _format = WdSaveFormat.wdFormatHTML };
            if (text.StartsWith(@"{\rtf"))
                return new Document(app, FromRtf(Encoding.GetEncoding(1251).GetString(bytes))) { _format = WdSaveFormat.wdFormatRTF };
            return FromMarkup(app, text);
        }

        private static string FromHtml(string html)
        {
            string s = Regex.Replace(html, @"<(head|script|style)\b.*?</\1\s*>", "", RegexOptions.Singleline | RegexOptions.IgnoreCase);
            s = Regex.Replace(s, @"\s+", " ");
            s = Regex.Replace(s, @"<br\s*/?>|</(p|div|h\d|li|tr|table)\s*>", "\r", RegexOptions.IgnoreCase);
            s = Regex.Replace(s, @"</t[dh]\s*>", "\t", RegexOptions.IgnoreCase);
            s = WebUtility.HtmlDecode(Regex.Replace(s, @"<[^>]*>", ""));
            s = Regex.Replace(Regex.Replace(s, @" *\t *", "\t"), @" *\r[ \r]*", "\r").Trim(' ', '\r');
            return s + "\r";
        }

        /// <summary>The text of an RTF file: paragraphs, cells by tabs, \'hh and \uN characters; groups marked \* and font/colour tables left out.</summary>
        private static string FromRtf(string rtf)
        {
            string s = Regex.Replace(rtf.Replace("\r", "").Replace("\n", ""), @"\{\\(\*|fonttbl|colortbl|stylesheet|info)[^{}]*(\{[^{}]*(\{[^{}]*\}[^{}]*)*\}[^{}]*)*\}", "");
            s = Regex.Replace(s, @"\\(par|line|row)\b ?", "\r");
            s = Regex.Replace(s, @"\\cell\b ?", "\t");
            s = Regex.Replace(s, @"\\'([0-9a-fA-F]{2})", m => Encoding.GetEncoding(1251).GetString(new[] { Convert.ToByte(m.Groups[1].Value, 16) }));
            s = Regex.Replace(s, @"\\u(-?\d+) ?\??", m => ((char)(short)int.Parse(m.Groups[1].Value)).ToString());
            s = Regex.Replace(s, @"\\([{}\\])|\\[a-z]+-?\d* ?|[{}]", m => m.Groups[1].Value);
            return s.TrimEnd('\r') + "\r";
        }

        private static Document FromMarkup(Application app, string text)
        {
            var doc = new Document(app, "");
            var sb = new StringBuilder();
            var open = new Stack<int[]>();   // {field start, separator seen}
            var marks = new Dictionary<string, int>();
            var bookmarks = new List<Tuple<string, int, int>>();
            var rows = new List<int[]>();
            var fields = new List<int[]>();
            var pictures = new List<Tuple<int, byte[]>>();
            var lines = text.Replace("\r\n", "\n").Split('\n').ToList();
            if (lines.Count > 1 && lines[lines.Count - 1] == "") lines.RemoveAt(lines.Count - 1);
            foreach (string line in lines)
            {
                string lead = Regex.Match(line, @"^(\[[#/][^\]\s]+\])*").Value, rest = line.Substring(lead.Length);
                bool row = rest.Length > 1 && rest[0] == '|' && rest[rest.Length - 1] == '|';
                int rowStart = -1;
                string l = row ? lead + "\x02" + rest.Substring(1) : line;
                for (int i = 0; i < l.Length; i++)
                {
                    char c = l[i];
                    Match m;
                    if (c == '\x02' && row) rowStart = sb.Length;
                    else if (c == '{') { open.Push(new[] { sb.Length, 0 }); sb.Append('\x13'); }
                    else if (c == '|' && open.Count > 0 && open.Peek()[1] == 0) { open.Peek()[1] = 1; sb.Append('\x14'); }
                    else if (c == '}' && open.Count > 0)
                    {
                        if (open.Peek()[1] == 0) sb.Append('\x14');
                        sb.Append('\x15');
                        fields.Add(new[] { open.Pop()[0], sb.Length });
                    }
                    else if (c == '|' && row) sb.Append("\r\a");
                    else if (c == '[' && (m = Regex.Match(l.Substring(i), @"^\[([#/])([^\]\s]+)\]")).Success)
                    {
                        string name = m.Groups[2].Value;
                        if (m.Groups[1].Value == "#") marks[name] = sb.Length;
                        else if (marks.ContainsKey(name)) bookmarks.Add(Tuple.Create(name, marks[name], sb.Length));
                        i += m.Length - 1;
                    }
                    else if (c == '[' && (m = Regex.Match(l.Substring(i), @"^\[@([A-Za-z0-9+/=]*)@\]")).Success)
                    {
                        pictures.Add(Tuple.Create(sb.Length, Convert.FromBase64String(m.Groups[1].Value)));
                        sb.Append('\x01');
                        i += m.Length - 1;
                    }
                    else sb.Append(c);
                }
                if (row) { sb.Append("\r\a"); rows.Add(new[] { rowStart, sb.Length }); }
                else sb.Append('\r');
            }
            doc.Text = sb.ToString();
            foreach (var f in fields.OrderBy(f => f[0])) doc.FieldList.Add(new Field(doc, new Range(doc, f[0], f[1])));
            foreach (var b in bookmarks) doc.BookmarkList[b.Item1] = new Range(doc, b.Item2, b.Item3);
            foreach (var r in rows) doc.RowList.Add(new Range(doc, r[0], r[1]));
            foreach (var p in pictures) doc.Pictures.Add(new KeyValuePair<Range, byte[]>(new Range(doc, p.Item1, p.Item1 + 1), p.Item2));
            return doc;
        }

        // ---- writing ----

        internal void Write(string path, WdSaveFormat format)
        {
            string dir = Path.GetDirectoryName(path);
            if (dir != "") Directory.CreateDirectory(dir);
            string body;
            switch (format)
            {
                case WdSaveFormat.wdFormatDocument:
                case WdSaveFormat.wdFormatTemplate: body = ToMarkup(); break;
                case WdSaveFormat.wdFormatText: body = PlainText().Replace("\r", Environment.NewLine); break;
                case WdSaveFormat.wdFormatHTML:
                case WdSaveFormat.wdFormatFilteredHTML: body = ToHtml(); break;
                case WdSaveFormat.wdFormatPDF: File.WriteAllBytes(path, ToPdf()); Saved = true; return;
                default: throw new COMException("The Word stand-in does not write format " + format);
            }
            File.WriteAllText(path, body, new UTF8Encoding(false));
            Saved = true;
        }

        /// <summary>The text as shown: field results only, each table cell ended by a tab.</summary>
        internal string PlainText()
        {
            var sb = new StringBuilder();
            for (int i = 0; i < Text.Length; i++)
                if (Text[i] == '\r' && i + 1 < Text.Length && Text[i + 1] == '\a')
                    sb.Append(RowList.Any(r => r.End == i + 2) ? "\r" : "\t");
                else if (Text[i] != '\a') sb.Append(Text[i]);
            return Regex.Replace(sb.ToString(), "\x13[^\x14]*\x14", "").Replace("\x15", "").Replace("\x01", "");
        }

        private string ToMarkup()
        {
            var sb = new StringBuilder();
            var pics = Pictures.OrderBy(p => p.Key.Start).ToList();
            int pic = 0;
            Range row = null;
            for (int i = 0; i <= Text.Length; i++)
            {
                foreach (var b in BookmarkList.Where(b => b.Value.End == i && b.Value.Start < i)) sb.Append("[/" + b.Key + "]");
                foreach (var b in BookmarkList.Where(b => b.Value.Start == i))
                    sb.Append("[#" + b.Key + "]" + (b.Value.End == i ? "[/" + b.Key + "]" : ""));
                if (i == Text.Length) break;
                if (row != null && i >= row.End) row = null;
                if (row == null && (row = RowList.FirstOrDefault(r => r.Start == i)) != null) sb.Append('|');
                char c = Text[i];
                if (row != null && c == '\r' && i + 1 < Text.Length && Text[i + 1] == '\a')
                {
                    sb.Append(i + 2 == row.End ? "\n" : "|");
                    i++;
                }
                else if (c == '\r') sb.Append('\n');
                else if (c == '\x13') sb.Append('{');
                else if (c == '\x14') sb.Append('|');
                else if (c == '\x15') sb.Append('}');
                else if (c == '\x01' && pic < pics.Count) sb.Append("[@" + Convert.ToBase64String(pics[pic++].Value) + "@]");
                else if (c != '\a') sb.Append(c);
            }
            return sb.ToString();
        }

        /// <summary>A plain PDF: the text in Courier, 60 lines a page (characters outside Latin-1 become '?').</summary>
        private byte[] ToPdf()
        {
            var lines = PlainText().Replace('\t', ' ').TrimEnd('\r').Split('\r').SelectMany(l => l.Length == 0 ? new[] { "" }
                : Enumerable.Range(0, (l.Length + 89) / 90).Select(i => l.Substring(i * 90, Math.Min(90, l.Length - i * 90)))).ToList();
            var pages = Enumerable.Range(0, Math.Max(1, (lines.Count + 59) / 60)).Select(p => lines.Skip(p * 60).Take(60)).ToList();
            var objs = new List<string> { "<< /Type /Catalog /Pages 2 0 R >>", null, "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>" };
            var kids = new List<string>();
            foreach (var page in pages)
            {
                string text = "BT /F1 10 Tf 40 800 Td 12 TL " + string.Concat(page.Select(l =>
                    "(" + new string(l.Select(c => c > 255 ? '?' : c).ToArray()).Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)") + ") ' ")) + "ET";
                objs.Add("<< /Length " + Encoding.GetEncoding(28591).GetByteCount(text) + " >>\nstream\n" + text + "\nendstream");
                objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (objs.Count) + " 0 R >>");
                kids.Add(objs.Count + " 0 R");
            }
            objs[1] = "<< /Type /Pages /Kids [" + string.Join(" ", kids) + "] /Count " + kids.Count + " >>";
            var pdf = new StringBuilder("%PDF-1.4\n");
            var offsets = new List<int>();
            for (int i = 0; i < objs.Count; i++) { offsets.Add(pdf.Length); pdf.Append(i + 1).Append(" 0 obj\n").Append(objs[i]).Append("\nendobj\n"); }
            int xref = pdf.Length;
            pdf.Append("xref\n0 ").Append(objs.Count + 1).Append("\n0000000000 65535 f \n");
            foreach (int o in offsets) pdf.Append(o.ToString("D10")).Append(" 00000 n \n");
            pdf.Append("trailer\n<< /Size ").Append(objs.Count + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            return Encoding.GetEncoding(28591).GetBytes(pdf.ToString());
        }

        private static string Html(string s) { return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;"); }

        private string ToHtml()
        {
            var sb = new StringBuilder("<html><head><meta charset=\"utf-8\"></head><body>\n");
            bool table = false;
            foreach (string line in PlainText().TrimEnd('\r').Split('\r'))
            {
                bool row = line.EndsWith("\t");
                if (row != table) { sb.Append(row ? "<table border=\"1\">\n" : "</table>\n"); table = row; }
                sb.Append(row ? "<tr><td>" + string.Join("</td><td>", line.Substring(0, line.Length - 1).Split('\t').Select(Html)) + "</td></tr>\n"
                              : "<p>" + Html(line) + "</p>\n");
            }
            if (table) sb.Append("</table>\n");
            foreach (var p in Pictures) sb.Append("<img src=\"data:image/png;base64," + Convert.ToBase64String(p.Value) + "\">\n");
            return sb.Append("</body></html>\n").ToString();
        }
    }

    public class Range
    {
        internal readonly Document Doc;
        /// <summary>Text put into this empty range stays inside the ranges that start here (a table cell).</summary>
        internal bool KeepStarts;
        public int Start { get; internal set; }
        public int End { get; internal set; }

        internal Range(Document doc, int start, int end)
        {
            Doc = doc; Start = start; End = end;
            doc.Anchors.Add(this);
        }

        public string Text
        {
            get { return Doc.Text.Substring(Start, End - Start); }
            set { Doc.Replace(this, value ?? ""); }
        }

        public Rows Rows
        {
            get { return new Rows(Doc, Doc.RowList.Where(r => r.Start < Math.Max(End, Start + 1) && r.End > Start).ToList()); }
        }

        public InlineShapes InlineShapes { get { return new InlineShapes(this); } }

        /// <summary>Puts the whole content of a file in place of this range.</summary>
        public void InsertFile(string FileName, ref object Range, ref object ConfirmConversions, ref object Link, ref object Attachment)
        {
            Doc.Replace(this, Document.Load(Doc.Application, Path.GetFullPath(FileName)));
        }
    }

    public class Selection : Range
    {
        internal Selection(Document doc) : base(doc, 0, 0) { }
        public Find Find { get { return new Find(this); } }
    }

    public class Replacement
    {
        public string Text { get; set; } = "";
        public void ClearFormatting() { }
    }

    public class Find
    {
        private readonly Selection _sel;
        internal Find(Selection sel) { _sel = sel; }
        public string Text { get; set; } = "";
        public Replacement Replacement { get; } = new Replacement();
        public bool Forward { get; set; } = true;
        public WdFindWrap Wrap { get; set; } = WdFindWrap.wdFindStop;
        public bool Format { get; set; }
        public bool MatchCase { get; set; }
        public bool MatchWholeWord { get; set; }
        public bool MatchWildcards { get; set; }
        public bool MatchSoundsLike { get; set; }
        public bool MatchAllWordForms { get; set; }
        public void ClearFormatting() { }

        /// <summary>Forward search from the selection; wdReplaceAll replaces every match, otherwise the first match is selected.</summary>
        public bool Execute(ref object FindText, ref object MatchCase, ref object MatchWholeWord, ref object MatchWildcards,
            ref object MatchSoundsLike, ref object MatchAllWordForms, ref object Forward, ref object Wrap, ref object Format,
            ref object ReplaceWith, ref object Replace, ref object MatchKashida, ref object MatchDiacritics,
            ref object MatchAlefHamza, ref object MatchControl)
        {
            Document doc = _sel.Doc;
            string text = FindText as string ?? Text;
            if (text == "") return false;
            bool wc = MatchWholeWord is bool ? (bool)MatchWholeWord : this.MatchWholeWord;
            bool mc = MatchCase is bool ? (bool)MatchCase : this.MatchCase;
            var re = new Regex(wc ? @"(?<!\w)" + Regex.Escape(text) + @"(?!\w)" : Regex.Escape(text), mc ? RegexOptions.None : RegexOptions.IgnoreCase);
            bool wrap = (Wrap is WdFindWrap ? (WdFindWrap)Wrap : this.Wrap) == WdFindWrap.wdFindContinue;
            int from = _sel.Start;
            if (Replace is WdReplace && (WdReplace)Replace != WdReplace.wdReplaceNone)
            {
                string with = ReplaceWith as string ?? Replacement.Text;
                bool all = (WdReplace)Replace == WdReplace.wdReplaceAll, found = false;
                int pos = wrap ? 0 : from;
                Match m;
                while ((m = re.Match(doc.Text, Math.Min(pos, doc.Text.Length))).Success)
                {
                    doc.Replace(new Range(doc, m.Index, m.Index + m.Length), with);
                    pos = m.Index + with.Length;
                    found = true;
                    if (!all) break;
                }
                return found;
            }
            Match f = re.Match(doc.Text, Math.Min(_sel.End, doc.Text.Length));
            if (!f.Success && wrap) f = re.Match(doc.Text);
            if (!f.Success) return false;
            _sel.Start = f.Index; _sel.End = f.Index + f.Length;
            return true;
        }
    }

    public class Bookmark
    {
        private readonly Range _anchor;
        internal Bookmark(string name, Range anchor) { Name = name; _anchor = anchor; }
        public string Name { get; }
        public Range Range { get { return new Range(_anchor.Doc, _anchor.Start, _anchor.End); } }
    }

    public class Bookmarks : IEnumerable
    {
        private readonly Document _doc;
        internal Bookmarks(Document doc) { _doc = doc; }
        public int Count { get { return _doc.BookmarkList.Count; } }
        public bool Exists(string Name) { return _doc.BookmarkList.ContainsKey(Name); }

        public Bookmark Item(ref object Index)
        {
            object index = Index;
            var b = index is int ? _doc.BookmarkList.ElementAt((int)index - 1) : _doc.BookmarkList.FirstOrDefault(x => string.Equals(x.Key, index.ToString(), StringComparison.OrdinalIgnoreCase));
            if (b.Value == null) throw new COMException("The requested member of the collection does not exist.");
            return new Bookmark(b.Key, b.Value);
        }

        /// <summary>Adds a bookmark over the range; an existing bookmark of that name moves there.</summary>
        public Bookmark Add(string Name, ref object Range)
        {
            Range r = Range as Range ?? _doc.Selection;
            _doc.BookmarkList[Name] = new Range(_doc, r.Start, r.End);
            return new Bookmark(Name, _doc.BookmarkList[Name]);
        }

        public IEnumerator GetEnumerator() { return _doc.BookmarkList.Select(b => new Bookmark(b.Key, b.Value)).ToList().GetEnumerator(); }
    }

    public class Field
    {
        private readonly Document _doc;
        internal readonly Range Whole;
        internal Field(Document doc, Range whole) { _doc = doc; Whole = whole; }

        private int Sep { get { return _doc.Text.IndexOf('\x14', Whole.Start, Whole.End - Whole.Start); } }
        public Range Code { get { return new Range(_doc, Whole.Start + 1, Sep); } }
        public Range Result { get { return new Range(_doc, Sep + 1, Whole.End - 1); } }
        public bool ShowCodes { get; set; }

        public WdFieldType Type
        {
            get { return Code.Text.Trim().StartsWith("MERGEFIELD", StringComparison.OrdinalIgnoreCase) ? WdFieldType.wdFieldMergeField : WdFieldType.wdFieldEmpty; }
        }

        /// <summary>Replaces the field with its result text.</summary>
        public void Unlink()
        {
            string result = Result.Text;
            _doc.FieldList.Remove(this);
            _doc.Replace(Whole, result);
        }

        public void Delete()
        {
            _doc.FieldList.Remove(this);
            _doc.Replace(Whole, "");
        }
    }

    public class Fields : IEnumerable
    {
        private readonly Document _doc;
        internal Fields(Document doc) { _doc = doc; }
        public int Count { get { return _doc.FieldList.Count; } }
        public Field Item(int Index) { return _doc.FieldList[Index - 1]; }
        public IEnumerator GetEnumerator() { return _doc.FieldList.ToList().GetEnumerator(); }
    }

    public class Rows : IEnumerable
    {
        private readonly Document _doc;
        private readonly List<Range> _rows;
        internal Rows(Document doc, List<Range> rows) { _doc = doc; _rows = rows; }
        public int Count { get { return _rows.Count; } }
        public Row Item(int Index) { return new Row(_doc, _rows[Index - 1]); }
        public IEnumerator GetEnumerator() { return _rows.Select(r => new Row(_doc, r)).ToList().GetEnumerator(); }

        /// <summary>Adds an empty row (as many cells as the last one) after the last row of the table, or before BeforeRow.</summary>
        public Row Add(ref object BeforeRow)
        {
            Range last = _rows[_rows.Count - 1], next;
            while ((next = _doc.RowList.FirstOrDefault(r => r.Start == last.End)) != null) last = next;
            int at = BeforeRow is Row ? ((Row)BeforeRow).Anchor.Start : last.End;
            int cells = new Row(_doc, (BeforeRow as Row)?.Anchor ?? last).Cells.Count;
            var r = new Range(_doc, at, at);
            _doc.Replace(r, string.Concat(Enumerable.Repeat("\r\a", cells + 1)));
            _doc.RowList.Add(r);
            _doc.RowList.Sort((x, y) => x.Start.CompareTo(y.Start));
            return new Row(_doc, r);
        }
    }

    public class Row
    {
        private readonly Document _doc;
        internal readonly Range Anchor;
        internal Row(Document doc, Range anchor) { _doc = doc; Anchor = anchor; }
        public Range Range { get { return new Range(_doc, Anchor.Start, Anchor.End); } }

        public Cells Cells
        {
            get
            {
                var cells = new List<Cell>();
                int s = Anchor.Start, i;
                while ((i = _doc.Text.IndexOf("\r\a", s, Anchor.End - 2 - s, StringComparison.Ordinal)) >= 0)
                {
                    cells.Add(new Cell(new Range(_doc, s, i) { KeepStarts = true }));
                    s = i + 2;
                }
                return new Cells(cells);
            }
        }

        public void Delete()
        {
            _doc.RowList.Remove(Anchor);
            _doc.Replace(new Range(_doc, Anchor.Start, Anchor.End), "");
        }
    }

    public class Cells : IEnumerable
    {
        private readonly List<Cell> _cells;
        internal Cells(List<Cell> cells) { _cells = cells; }
        public int Count { get { return _cells.Count; } }
        public Cell Item(int Index) { return _cells[Index - 1]; }
        public IEnumerator GetEnumerator() { return _cells.GetEnumerator(); }
    }

    public class Cell
    {
        internal Cell(Range range) { Range = range; }
        public Range Range { get; }
    }

    public class InlineShape { }

    public class InlineShapes
    {
        private readonly Range _range;
        internal InlineShapes(Range range) { _range = range; }

        /// <summary>Puts the picture file's bytes at the end of the range.</summary>
        public InlineShape AddPicture(string FileName, ref object LinkToFile, ref object SaveWithDocument, ref object Range)
        {
            Document doc = _range.Doc;
            var at = new Range(doc, _range.End, _range.End);
            doc.Replace(at, "\x01");
            doc.Pictures.Add(new KeyValuePair<Range, byte[]>(at, File.ReadAllBytes(FileName)));
            return new InlineShape();
        }
    }
}
