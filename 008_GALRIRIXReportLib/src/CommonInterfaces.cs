/*
 * Defines the contracts shared by the report library. Elements form a tree with named attributes,
 * and each element or attribute can write itself out as an XmlElement. Documents collect elements,
 * carry their own metadata and convert to an XmlDocument. String-keyed factories take a Type in
 * Register and hand back elements, widgets, documents or engines from Produce. An engine receives
 * a document and an IGenerationController through Initialize, and the controller's IsInterrupted
 * is what long loops, such as the Word editor's table filling, poll to stop early.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Xml;

namespace GALRIRIX.ReportLib
{
	public delegate void GenerationEventHandler(object sender, GenerationEventArgs e);

	public enum ElementKind
	{
		AUTO, USER
	}

	public interface IElement
	{
		string Name{get;}

		string Value{get; set;}
		string Desc{get;}
		ElementKind Kind{get;set;}


		bool HasAttributes();
		void CreateAttribute(IAttribute param);
		/// <summary>
		/// One overload adds a ready IAttribute; the other builds one from a name and a tag object
		/// and returns it.
		/// </summary>
		IAttribute CreateAttribute(string name, object tag);
		ICollection GetAttributes();

		bool HasChildElements();
		ICollection GetChildElements();
		
	
		void AppendChild(IElement elem);

		void Eval(object context);

		XmlElement ConvertToXmlElement(XmlDocument dom);
	}

	public interface IAttribute
	{
		string Name{get;}
		object Value{get; set;}
		object Tag{get; set;}

		void Eval(string val);

		XmlElement ConvertToXmlElement(XmlDocument dom);
	}
	
	public interface IElementFactory
	{
		void	Register(string key, Type elementType);
		IElement	Produce(string key);
	}
	
	public interface IElementWidget
	{
		Control Parent{get;set;}
		DockStyle Dock{get;set;}

		void Bind(IElement elem);
		void ApplyChanges(object context);

	}
	
	public interface IElementWidgetFactory
	{
		void Register(string key, Type widgetType);
		IElementWidget Produce(string key);
	}
	

	
	/// <summary>
	/// IDocument extends IDocumentMetaInfo, so every document answers Id, Name, Engine and the
	/// other metadata itself, next to its elements and Context.
	/// </summary>
	public interface IDocument : IDocumentMetaInfo
	{
		object Context{get;}

		void AddElement(IElement elem);
		ICollection GetElements();

		bool IsInteractive();

		XmlDocument ConvertToXmlDom();

		void WriteSkeleton(string fname);
	}

	public interface IDocumentMetaInfo
	{
		string Id{get;}
		string Name{get;}
		string Engine{get;}
		string Blank{get;}
		string Form{get;}
		ArrayList ElementIdList{get;}
	}

	public interface IDocumentCard
	{
		void Bind(IDocument doc);
	}

	public interface IDocumentEditor
	{
		void Save();
		void Show();
		void Quit();
	}
	
	public interface IDocumentFactory
	{
		void Register(string key, Type documentType);
		void LoadDocumentMetainfo();
		void AddMetaInfo(DocumentMetaInfo meta);
		DocumentMetaInfo GetMetaInfo(string documentId);
		
		IDocument Produce(string key);
		IDocument Produce(string key, object context);
	}

	
	public interface IEngineFactory
	{
		void	Register(string key, Type engineType);
		IGenerationEngine Produce(string key);
	}

	public interface IProgressItemCtl
	{
		DialogResult Result{get;}
	}

	/// <summary>
	/// GenerationInit and GenerationUpdate carry GenerationEventArgs, while GenerationStep and
	/// GenerationFinish are plain EventHandler events.
	/// </summary>
	public interface IGenerationController
	{
		event GenerationEventHandler GenerationInit;
		event GenerationEventHandler GenerationUpdate;
		event EventHandler GenerationStep;
		event EventHandler GenerationFinish;

		void RegisterProcess(int nsteps);
		void UpdateProcess(int nsteps);
		bool IsInterrupted();
		bool Generate();
		bool Generate(Form parentForm);
		void DoStep();
	}

	public interface IGenerationEngine
	{
		void Initialize(IDocument doc, IGenerationController controller);

		void Generate();
		void Generate(string dstFileName);
		void Generate(string dstFileName, bool showDocument);
	}
}
