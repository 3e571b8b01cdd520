// Stand-in for Microsoft.Office.Interop.Excel (Microsoft Excel's COM interop assembly), which is not served here and
// whose host program does not run on Linux. It holds only the types and members the project calls and does their
// plain work in memory: open a workbook, its names, set a named cell, save (as), close, quit.
//
// A workbook file (.xls, any name) is UTF-8 text: each line is a sheet row with cells split by tabs, and a line
//   #NAME <name> <cell>        (for example  #NAME APP.DEBTOR B2)
// defines a workbook name. HTML files are read (in the charset they name) by their table rows and cells.
// `CreateObject("Excel.Application")` finds ApplicationClass by its ProgId.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlWorkbookNormal = -4143 }
    public enum XlSaveAsAccessMode { xlNoChange = 1 }

    public class Application
    {
        public Workbooks Workbooks { get; }
        public bool Running { get; private set; } = true;
        private bool _visible;
        public Application() { Workbooks = new Workbooks(this); }

        public Workbook ActiveWorkbook { get { return Workbooks.Count > 0 ? Workbooks.Last : null; } }
        public Window ActiveWindow { get { return ActiveWorkbook?.Window; } }

        public bool Visible
        {
            get { return _visible; }
            set
            {
                _visible = value;
                if (value && ActiveWorkbook != null)
                    Console.Error.WriteLine("[Excel stand-in] shows \"{0}\" ({1})", ActiveWorkbook.Window.Caption, ActiveWorkbook.FullName);
            }
        }

        /// <summary>Closes every workbook; an unsaved one stops it, as Excel would ask the user.</summary>
        public void Quit()
        {
            if (Workbooks.All.Any(b => !b.Saved)) throw new COMException("Excel asks to save changes");
            Workbooks.Close();
            Running = false;
        }
    }

    [ProgId("Excel.Application")]
    public class ApplicationClass : Application { }

    public class Window { public string Caption { get; set; } = ""; }

    public class Workbooks
    {
        private readonly Application _app;
        internal readonly List<Workbook> All = new List<Workbook>();
        private int _untitled;
        internal Workbooks(Application app) { _app = app; }
        public int Count { get { return All.Count; } }
        internal Workbook Last { get { return All[All.Count - 1]; } }

        public Workbook Open(string Filename, params object[] options)
        {
            string path = Path.GetFullPath(Filename);
            if (!File.Exists(path)) throw new COMException("Excel cannot find " + path);
            var b = WorkbookClass.Load(path);
            b.FullName = path;
            b.ReadOnly = options.Length > 1 && options[1] is bool && (bool)options[1];
            b.Window.Caption = Path.GetFileName(path);
            All.Add(b);
            return b;
        }

        /// <summary>A new untitled workbook, a copy of Template when one is given.</summary>
        public Workbook Add(object Template = null)
        {
            var b = Template is string ? WorkbookClass.Load(Path.GetFullPath((string)Template)) : new WorkbookClass();
            b.FullName = "Book" + (++_untitled);
            b.Saved = false;
            b.Window.Caption = b.FullName;
            All.Add(b);
            return b;
        }

        public void Close() { All.Clear(); }
    }

    public class Workbook
    {
        internal readonly List<List<string>> Cells = new List<List<string>>();
        internal readonly List<Name> NameList = new List<Name>();
        internal readonly Window Window = new Window();
        public string FullName { get; internal set; }
        public bool ReadOnly { get; internal set; }
        public bool Saved { get; set; } = true;
        public Names Names { get { return new Names(this); } }

        internal string this[int row, int col]
        {
            get { return row < Cells.Count && col < Cells[row].Count ? Cells[row][col] : ""; }
            set
            {
                while (Cells.Count <= row) Cells.Add(new List<string>());
                while (Cells[row].Count <= col) Cells[row].Add("");
                Cells[row][col] = value;
                Saved = false;
            }
        }

        public void Save()
        {
            if (ReadOnly) throw new COMException("The workbook is read-only: " + FullName);
            Write(FullName);
        }

        public void SaveAs(object Filename, object FileFormat = null, object Password = null, object WriteResPassword = null,
            object ReadOnlyRecommended = null, object CreateBackup = null, XlSaveAsAccessMode AccessMode = XlSaveAsAccessMode.xlNoChange,
            params object[] rest)
        {
            string path = Path.GetFullPath(Filename.ToString());
            Write(path);
            FullName = path;
            ReadOnly = false;
        }

        private void Write(string path)
        {
            var sb = new StringBuilder();
            foreach (CellName n in NameList) sb.Append("#NAME ").Append(n.Name).Append(' ').Append(n.Cell).Append('\n');
            foreach (var row in Cells) sb.Append(string.Join("\t", row)).Append('\n');
            File.WriteAllText(path, sb.ToString(), new UTF8Encoding(false));
            Saved = true;
        }
    }

    public class WorkbookClass : Workbook
    {
        internal static WorkbookClass Load(string path)
        {
            var b = new WorkbookClass();
            string text = TextFile.Decode(File.ReadAllBytes(path));
            if (Regex.IsMatch(text, @"<t[dr]\b", RegexOptions.IgnoreCase))
            {
                foreach (Match tr in Regex.Matches(text, @"<tr\b.*?</tr\s*>", RegexOptions.Singleline | RegexOptions.IgnoreCase))
                    b.Cells.Add(Regex.Matches(tr.Value, @"<t[dh]\b[^>]*>(.*?)</t[dh]\s*>", RegexOptions.Singleline | RegexOptions.IgnoreCase)
                        .Cast<Match>().Select(td => WebUtility.HtmlDecode(Regex.Replace(td.Groups[1].Value, @"<[^>]*>|\s+", " ").Trim())).ToList());
                return b;
            }
            foreach (string line in text.Replace("\r\n", "\n").TrimEnd('\n').Split('\n'))
            {
                Match m = Regex.Match(line, @"^#NAME\s+(\S+)\s+([A-Za-z]+\d+)\s*$");
                if (m.Success) b.NameList.Add(new CellName(b, m.Groups[1].Value, m.Groups[2].Value.ToUpperInvariant()));
                else b.Cells.Add(line.Split('\t').ToList());
            }
            return b;
        }
    }

    public class Names
    {
        private readonly Workbook _book;
        internal Names(Workbook book) { _book = book; }
        public int Count { get { return _book.NameList.Count; } }

        public Name Item(object Index, object IndexLocal = null, object RefersTo = null)
        {
            if (Index is int) return _book.NameList[(int)Index - 1];
            return _book.NameList.First(n => string.Equals(n.Name, Index.ToString(), StringComparison.OrdinalIgnoreCase));
        }
    }

    public interface Name
    {
        string Name { get; }
        Range RefersToRange { get; }
    }

    internal class CellName : Name
    {
        internal readonly string Cell;
        internal CellName(Workbook book, string name, string cell) { Name = name; Cell = cell; RefersToRange = new Range(book, cell); }
        public string Name { get; }
        public Range RefersToRange { get; }
    }

    public class Range
    {
        private readonly Workbook _book;
        private readonly int _row, _col;

        internal Range(Workbook book, string cell)
        {
            _book = book;
            string letters = Regex.Match(cell, "^[A-Z]+").Value;
            _col = letters.Aggregate(0, (n, c) => n * 26 + c - 'A' + 1) - 1;
            _row = int.Parse(cell.Substring(letters.Length)) - 1;
        }

        public object Value
        {
            get { return _book[_row, _col]; }
            set { _book[_row, _col] = Convert.ToString(value); }
        }
    }
}
