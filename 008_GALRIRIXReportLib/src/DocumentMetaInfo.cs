using System.Collections;

namespace GALRIRIX.ReportLib
{
	/// <summary>What a document factory keeps about a document kind: id, name, engine, Word blank, form and its elements.</summary>
	public class DocumentMetaInfo : IDocumentMetaInfo
	{
		public DocumentMetaInfo(string id, string name, string engine, string blank, string form)
		{
			Id = id;
			Name = name;
			Engine = engine;
			Blank = blank;
			Form = form;
			ElementIdList = new ArrayList();
		}

		public string Id { get; private set; }
		public string Name { get; private set; }
		public string Engine { get; private set; }
		public string Blank { get; private set; }
		public string Form { get; private set; }
		public ArrayList ElementIdList { get; private set; }
	}
}
