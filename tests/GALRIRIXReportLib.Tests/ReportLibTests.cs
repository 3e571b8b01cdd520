using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml;
using GALRIRIX.ReportLib;
using Xunit;
using Word = Microsoft.Office.Interop.Word;

public class ReportLibTests : IDisposable
{
    // Templates are in the Word stand-in's plain mark-up: {code|result} is a field, [#X]…[/X] a bookmark, |a|b| a table row.
    const string Blank =
        "Должник: {MERGEFIELD AMA.DEBTOR \\* MERGEFORMAT|«AMA.DEBTOR»}, {MERGEFIELD AMA.DEBTOR \\* MERGEFORMAT|«AMA.DEBTOR»}\n" +
        "Дата: {MERGEFIELD AMA.ПОЛЬЗОВАТЕЛЬСКИЙ_ПАРАМЕТР.DATE \\* MERGEFORMAT|«Дата начала»}\n" +
        "[#CREDITORS]|[CREDITOR_NAME]|[CREDITOR_SUM]|\n" +
        "[/CREDITORS]Приложения:\n{MERGEFIELD ШАБЛОН NONE.XSL \\* MERGEFORMAT|«ШАБЛОН»}\n{MERGEFIELD ШАБЛОН LIST.XSL \\* MERGEFORMAT|«ШАБЛОН»}\n" +
        "{MERGEFIELD OTHER \\* MERGEFORMAT|«OTHER»}\n";

    readonly string _dir = Path.Combine(Path.GetTempPath(), "rl" + Guid.NewGuid().ToString("N"));

    public ReportLibTests()
    {
        Directory.CreateDirectory(_dir);
        File.WriteAllText(P("blank.dot"), Blank);
        Config.TheInstance.TplDir = _dir + Path.DirectorySeparatorChar;
    }

    public void Dispose() { Directory.Delete(_dir, true); }

    string P(string name) { return Path.Combine(_dir, name); }

    class Editor : MSWordEditor
    {
        public Word.Document Doc { get { return _wordDoc; } }
    }

    [Fact] // The engine fills the fields (every copy) and the simple table, and saves the copy of the blank
    public void FillTemplateFieldsAndTable()
    {
        var doc = new Doc("blank.dot");
        doc.AddElement(new Elem("DEBTOR", "ООО Ромашка"));
        var table = new Elem("CREDITORS", null);
        table.AppendChild(new Elem("CREDITOR", null, new Attr("NAME", "Иванов"), new Attr("SUM", 100)));
        table.AppendChild(new Elem("CREDITOR", null, new Attr("NAME", "Петров"), new Attr("SUM", 250)));
        doc.AddElement(table);
        var engine = new WordEngine();
        engine.Initialize(doc, new Controller());
        engine.Generate(P("out.doc"), false);
        string text = File.ReadAllText(P("out.doc"));
        Assert.Contains("Должник: ООО Ромашка, ООО Ромашка\n", text);
        Assert.Contains("|Иванов|100|\n|Петров|250|\n", text);
        Assert.DoesNotContain("[CREDITOR_NAME]", text);
    }

    [Fact] // Program fields by key (or full name), file inserts as ШАБЛОН:FILE, custom parameters by full name
    public void ListTemplateFields()
    {
        var keys = new ArrayList();
        var custom = new List<CustomParam>();
        var ed = new MSWordEditor();
        ed.ScanAllFields(P("blank.dot"), keys, custom, false);
        ed.Quit();
        Assert.Equal(new object[] { "DEBTOR", "ПОЛЬЗОВАТЕЛЬСКИЙ_ПАРАМЕТР", "ШАБЛОН:NONE.XSL", "ШАБЛОН:LIST.XSL" }, keys.ToArray());
        var p = Assert.Single(custom);
        Assert.Equal("AMA.ПОЛЬЗОВАТЕЛЬСКИЙ_ПАРАМЕТР.DATE.ДАТА_НАЧАЛА", p.FullName);
        Assert.Equal("Дата начала", p.Name);
    }

    [Fact] // The template goes to the shell; hooked, it opens in a shown Word and the hook hears the user's save
    public void OpenTemplateForEditingHooked()
    {
        string log = P("opened.txt");
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/shell")) + ":" + Environment.GetEnvironmentVariable("PATH"));
        Environment.SetEnvironmentVariable("SHELL_OPEN_LOG", log);
        MSWordEditor.EditTemplate(P("blank.dot"));
        for (int i = 0; i < 50 && !File.Exists(log); i++) System.Threading.Thread.Sleep(100);
        Assert.Equal(P("blank.dot"), File.ReadAllText(log).Trim());
        var ed = new Editor();
        var saved = new List<string>();
        ed.EditTemplateHooked(P("blank.dot"), (Word.Document d, ref bool ui, ref bool cancel) => saved.Add(d.FullName));
        Assert.True(ed.Doc.Application.Visible);
        ed.Doc.Save();
        Assert.Equal(new[] { P("blank.dot") }, saved);
        ed.Quit();
    }

    [Fact] // Generated HTML (in the charset it names) becomes a .doc (Word) and an .xls (Excel) at the destination
    public void HtmlToDocAndXls()
    {
        File.WriteAllText(P("t.html"), "<html><head><meta charset=\"windows-1251\"></head><body><p>Отчёт</p><table><tr><td>Итого</td><td>1</td></tr></table></body></html>",
            System.Text.Encoding.GetEncoding(1251));
        new MSWordEditor { ShowDocument = false }.OpenHtml(P("t.html"), P("t.doc"), "Отчёт");
        Assert.Equal("Отчёт\nИтого\t1\t\n", File.ReadAllText(P("t.doc")));
        new MSExcelEditor { ShowDocument = false }.OpenHtml(P("t.html"), P("t.xls"), "Отчёт");
        Assert.Equal("Итого\t1\n", File.ReadAllText(P("t.xls")));
    }

    [Fact] // Names of the workbook are filled once each, by upper-case name
    public void FillExcelTemplateByNames()
    {
        File.WriteAllText(P("t.xlt"), "#NAME AMA.Debtor B1\nДолжник:\t\n");
        var ed = new MSExcelEditor();
        ed.OpenXLS(P("t.xlt"), "Книга", P("out.xls"));
        ed.IndexCells();
        Assert.Equal(new object[] { "Debtor" }, ed.ScanCells().ToArray());
        ed.SetCell("AMA.DEBTOR", "ООО Ромашка");
        ed.SetCell("AMA.DEBTOR", "второй раз");
        ed.Save();
        ed.Quit();
        Assert.Equal("#NAME AMA.Debtor B1\nДолжник:\tООО Ромашка\n", File.ReadAllText(P("out.xls")));
    }

    [Fact] // a missing insert file skips that field only; the next ШАБЛОН field still gets its file
    public void InsertFiles_MissingFileSkipsOnlyItsField()
    {
        File.WriteAllText(P("LIST.XSL"), "<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform'><xsl:output method='html'/>" +
            "<xsl:template match='/'><html><body><p>Список: <xsl:value-of select='/doc/item'/></p></body></html></xsl:template></xsl:stylesheet>");
        var ed = new Editor();
        ed.OpenDoc(P("blank.dot"), string.Empty, "Документ", P("out.doc"));
        ed.IndexFields();
        var xml = new XmlDocument();
        xml.LoadXml("<doc><item>один</item></doc>");
        ed.InsertFiles(xml);
        string text = ed.Doc.Content.Text;
        ed.Quit();
        Assert.Contains("Список: один", text);
        Assert.DoesNotContain("ШАБЛОН", text);
    }
}
