using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using GALRIRIX.ReportLib;

// Report library example: the host's part. It fills a Word template's fields and table, lists the template's
// fields, opens the template for editing, turns an HTML file into a .doc and an .xls, fills an Excel template by
// names, and prints what the Word/Excel stand-ins wrote. Output goes to the folder given on the command line
// (default: ./out).
static class Program
{
    static void Main(string[] args)
    {
        string tpl = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates");
        string outDir = Path.GetFullPath(args.Length > 0 ? args[0] : "out");
        Directory.CreateDirectory(outDir);
        Config.TheInstance.TplDir = tpl + Path.DirectorySeparatorChar;

        // Fields of the template
        var keys = new ArrayList();
        var custom = new List<CustomParam>();
        new MSWordEditor().ScanAllFields(Path.Combine(tpl, "debtor.dot"), keys, custom, false);
        Console.WriteLine("Fields of debtor.dot: " + string.Join(", ", keys.Cast<string>()));
        Console.WriteLine("User parameters: " + string.Join(", ", custom.Select(p => p.FullName + " (" + p.Name + ")")));

        // The template opened for editing (the desktop's opener)
        MSWordEditor.EditTemplate(Path.Combine(tpl, "debtor.dot"));

        // Fill fields and the creditors table through the Word engine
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

        // HTML to .doc and .xls
        new MSWordEditor { ShowDocument = false }.OpenHtml(Path.Combine(tpl, "report.html"), Path.Combine(outDir, "report.doc"), "Реестр");
        Show(outDir, "report.doc");
        new MSExcelEditor { ShowDocument = false }.OpenHtml(Path.Combine(tpl, "report.html"), Path.Combine(outDir, "report.xls"), "Реестр");
        Show(outDir, "report.xls");

        // Excel template by names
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
}
