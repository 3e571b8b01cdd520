using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using GALRIRIX.ReportLib;

// Report library example: the host's part. It fills a Word template's fields and table, lists the template's
// fields, turns an HTML file into a .doc and an .xls, fills an Excel template by names, and prints what the
// Word/Excel stand-ins wrote. Output goes to the folder given on the command line (default: ./out).
static class Program
{
    static void Main(string[] args)
    {
        string tpl = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates");
        string outDir = Path.GetFullPath(args.Length > 0 ? args[0] : "out");
        Directory.CreateDirectory(outDir);
        Config.TheInstance.TplDir = tpl + Path.DirectorySeparatorChar;

        // R2: fields of the template
        var keys = new ArrayList();
        var custom = new List<CustomParam>();
        new MSWordEditor().ScanAllFields(Path.Combine(tpl, "debtor.dot"), keys, custom, false);
        Console.WriteLine("Fields of debtor.dot: " + string.Join(", ", keys.Cast<string>()));
        Console.WriteLine("User parameters: " + string.Join(", ", custom.Select(p => p.FullName + " (" + p.Name + ")")));

        // R1: fill fields and the creditors table through the Word engine
        var doc = new Doc("debtor.dot");
        doc.AddElement(new Elem("DEBTOR", "ООО «Ромашка»"));
        doc.AddElement(new Elem("INN", "7701234567"));
        doc.AddElement(new Elem(custom[0].FullName.Substring(Config.TheInstance.AppPrefix.Length + 1), "15.12.2026"));
        var table = new Elem("CREDITORS", null);
        table.AppendChild(new Elem("CREDITOR", null, new Attr("NAME", "Иванов И. И."), new Attr("SUM", "100 000,00")));
        table.AppendChild(new Elem("CREDITOR", null, new Attr("NAME", "ООО «Вектор»"), new Attr("SUM", "250 000,00")));
        doc.AddElement(table);
        var engine = new WordEngine();
        engine.Initialize(doc, new Controller());
        engine.Generate(Path.Combine(outDir, "debtor.doc"), false);
        Show(outDir, "debtor.doc");

        // R4: HTML to .doc and .xls
        new MSWordEditor { ShowDocument = false }.OpenHtml(Path.Combine(tpl, "report.html"), Path.Combine(outDir, "report.doc"), "Реестр");
        Show(outDir, "report.doc");
        new MSExcelEditor { ShowDocument = false }.OpenHtml(Path.Combine(tpl, "report.html"), Path.Combine(outDir, "report.xls"), "Реестр");
        Show(outDir, "report.xls");

        // R5: Excel template by names
        var xls = new MSExcelEditor();
        xls.OpenXLS(Path.Combine(tpl, "debtor.xlt"), "Должник", Path.Combine(outDir, "debtor.xls"));
        xls.IndexCells();
        xls.SetCell("AMA.DEBTOR", "ООО «Ромашка»");
        xls.SetCell("AMA.INN", "7701234567");
        xls.Save();
        xls.Quit();
        Show(outDir, "debtor.xls");
    }

    static void Show(string dir, string name)
    {
        Console.WriteLine("---- " + Path.Combine(dir, name));
        Console.Write(File.ReadAllText(Path.Combine(dir, name)));
    }

    // The generation contracts of the library (CommonInterfaces.cs), filled by the host with its data.
    class Attr : IAttribute
    {
        public Attr(string name, object value) { Name = name; Value = value; }
        public string Name { get; }
        public object Value { get; set; }
        public object Tag { get; set; }
        public void Eval(string val) { Value = val; }
        public XmlElement ConvertToXmlElement(XmlDocument dom) { var x = dom.CreateElement(Name); x.InnerText = Convert.ToString(Value); return x; }
    }

    class Elem : IElement
    {
        readonly List<IElement> _children = new List<IElement>();
        readonly List<IAttribute> _attrs;
        public Elem(string name, string value, params IAttribute[] attrs) { Name = name; Value = value; _attrs = attrs.ToList(); }
        public string Name { get; }
        public string Value { get; set; }
        public string Desc { get { return Name; } }
        public ElementKind Kind { get; set; }
        public bool HasAttributes() { return _attrs.Count > 0; }
        public void CreateAttribute(IAttribute param) { _attrs.Add(param); }
        public IAttribute CreateAttribute(string name, object tag) { var a = new Attr(name, null) { Tag = tag }; _attrs.Add(a); return a; }
        public ICollection GetAttributes() { return _attrs; }
        public bool HasChildElements() { return _children.Count > 0; }
        public ICollection GetChildElements() { return _children; }
        public void AppendChild(IElement elem) { _children.Add(elem); }
        public void Eval(object context) { }
        public XmlElement ConvertToXmlElement(XmlDocument dom)
        {
            var x = dom.CreateElement(Name);
            x.InnerText = Value ?? "";
            foreach (IElement c in _children) x.AppendChild(c.ConvertToXmlElement(dom));
            foreach (IAttribute a in _attrs) x.AppendChild(a.ConvertToXmlElement(dom));
            return x;
        }
    }

    class Doc : IDocument
    {
        readonly List<IElement> _elems = new List<IElement>();
        public Doc(string blank) { Blank = blank; }
        public string Id { get { return "debtor"; } }
        public string Name { get { return "Отчёт о должнике"; } }
        public string Engine { get { return "word"; } }
        public string Blank { get; }
        public string Form { get { return null; } }
        public ArrayList ElementIdList { get { return new ArrayList(_elems.Select(e => e.Name).ToList()); } }
        public object Context { get { return null; } }
        public void AddElement(IElement elem) { _elems.Add(elem); }
        public ICollection GetElements() { return _elems; }
        public bool IsInteractive() { return false; }
        public void WriteSkeleton(string fname) { ConvertToXmlDom().Save(fname); }
        public XmlDocument ConvertToXmlDom()
        {
            var d = new XmlDocument();
            d.AppendChild(d.CreateElement("doc"));
            foreach (IElement e in _elems) d.DocumentElement.AppendChild(e.ConvertToXmlElement(d));
            return d;
        }
    }

    class Controller : IGenerationController
    {
        public event GenerationEventHandler GenerationInit, GenerationUpdate;
        public event EventHandler GenerationStep, GenerationFinish;
        int _steps;
        public void RegisterProcess(int nsteps) { _steps = nsteps; GenerationInit?.Invoke(this, new GenerationEventArgs(nsteps)); }
        public void UpdateProcess(int nsteps) { _steps += nsteps; GenerationUpdate?.Invoke(this, new GenerationEventArgs(nsteps)); }
        public bool IsInterrupted() { return false; }
        public bool Generate() { return true; }
        public bool Generate(Form parentForm) { return true; }
        public void DoStep() { GenerationStep?.Invoke(this, EventArgs.Empty); }
    }
}
