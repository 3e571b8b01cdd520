using System.IO;

namespace GALRIRIX.ReportLib
{
	/// <summary>
	/// Generation engine for Word blanks (the one FillSimpleTable serves): copies the document's blank from the
	/// template folder, fills the merge fields PREFIX.ELEMENT with the elements' values, fills the simple table
	/// under the bookmark named after each element that has child elements, inserts the ШАБЛОН files from the
	/// document's XML, saves, and then shows the document or quits Word.
	/// </summary>
	public class WordEngine : IGenerationEngine
	{
		private IDocument _doc;
		private IGenerationController _controller;

		public void Initialize(IDocument doc, IGenerationController controller)
		{
			_doc = doc;
			_controller = controller;
		}

		public void Generate()
		{
			Generate(string.Empty);
		}

		public void Generate(string dstFileName)
		{
			Generate(dstFileName, true);
		}

		public void Generate(string dstFileName, bool showDocument)
		{
			MSWordEditor editor = new MSWordEditor();
			editor.ShowDocument = showDocument;
			editor.OpenDoc(Path.Combine(Config.TheInstance.TplDir, _doc.Blank), string.Empty, _doc.Name, dstFileName);
			editor.IndexFields();
			_controller.RegisterProcess(_doc.GetElements().Count);
			foreach (IElement elem in _doc.GetElements())
			{
				if (elem.HasChildElements())
					editor.FillSimpleTable(_controller, elem.Name, elem);
				else
					editor.SetField(Config.TheInstance.AppPrefix + "." + elem.Name.ToUpper(), elem.Value ?? string.Empty);
				_controller.DoStep();
				if (_controller.IsInterrupted())
				{
					editor.Quit();
					return;
				}
			}
			editor.InsertFiles(_doc.ConvertToXmlDom());
			editor.Save();
			if (showDocument)
				editor.Show();
			else
				editor.Quit();
		}
	}
}
