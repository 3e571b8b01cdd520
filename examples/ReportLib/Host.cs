/*
 * In-memory implementations of the contracts that WordEngine reads. Doc holds the top-level
 * elements in the order they are added, Elem holds a value with child elements and attributes, and
 * Attr holds a name and a value. Doc.ConvertToXmlDom nests them all as XML elements under a doc
 * root, and Controller only raises events on register, update and step, never interrupting.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using GALRIRIX.ReportLib;

// The generation contracts of the library (CommonInterfaces.cs), filled by the host with its data.
class Attr : IAttribute
{
    public Attr(string name, object value) { Name = name; Value = value; }
    public string Name { get; }
    public object Value { get; set; }
    public object Tag { get; set; }
    public void Eval(string val) { Value = val; }
    /// <summary>
    /// Convert.ToString gives an empty string for a null Value, so an attribute made without a
    /// value writes an empty element.
    /// </summary>
    public XmlElement ConvertToXmlElement(XmlDocument dom) { var x = dom.CreateElement(Name); x.InnerText = Convert.ToString(Value); return x; }
}

class Elem : IElement
{
    readonly List<IElement> _children = new List<IElement>();
    readonly List<IAttribute> _attrs;
    /// <summary>
    /// ToList copies the params array, so attributes added later by CreateAttribute leave the
    /// caller's array untouched.
    /// </summary>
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
    /// <summary>
    /// Children are written before attributes, and attributes become child elements. A CREDITOR
    /// with NAME and SUM gives
    /// &lt;CREDITOR&gt;&lt;NAME&gt;…&lt;/NAME&gt;&lt;SUM&gt;…&lt;/SUM&gt;&lt;/CREDITOR&gt;, with
    /// empty text for a null Value.
    /// </summary>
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
    /// <summary>
    /// WordEngine passes Name to OpenDoc, and Blank is the template file it looks up in the
    /// template folder.
    /// </summary>
    public string Name { get { return "Отчёт о должнике"; } }
    public string Engine { get { return "word"; } }
    public string Blank { get; }
    public string Form { get { return null; } }
    /// <summary>
    /// A new list of names on each read.
    /// </summary>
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
    /// <summary>
    /// RegisterProcess resets the count and UpdateProcess adds to it; an event with no subscriber
    /// is skipped.
    /// </summary>
    public void RegisterProcess(int nsteps) { _steps = nsteps; GenerationInit?.Invoke(this, new GenerationEventArgs(nsteps)); }
    public void UpdateProcess(int nsteps) { _steps += nsteps; GenerationUpdate?.Invoke(this, new GenerationEventArgs(nsteps)); }
    /// <summary>
    /// Never interrupts, so WordEngine always fills every element and saves.
    /// </summary>
    public bool IsInterrupted() { return false; }
    public bool Generate() { return true; }
    public bool Generate(Form parentForm) { return true; }
    public void DoStep() { GenerationStep?.Invoke(this, EventArgs.Empty); }
}
