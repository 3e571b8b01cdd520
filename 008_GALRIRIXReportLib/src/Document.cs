using System;
using System.IO;
using System.Xml;
using System.Xml.Xsl;

namespace GALRIRIX.ReportLib
{
	/// <summary>
	/// File helpers of generated documents: temporary names and the XSLT transform of a document's data to HTML.
	/// </summary>
	public class Document
	{
		/// <summary>A new file name in the temp folder: prefix, a unique part and the extension (with or without dot).</summary>
		public static string _GenTmpName(string prefix, string ext)
		{
			return Path.Combine(Path.GetTempPath(), prefix + Guid.NewGuid().ToString("N") + "." + ext.TrimStart('.'));
		}

		/// <summary>Transforms the document's XML with the XSLT template file and writes the HTML to htmlOut.</summary>
		public static void GenerateHTML(string htmlOut, string tplFile, XmlDocument xmldom)
		{
			XslCompiledTransform xsl = new XslCompiledTransform();
			xsl.Load(tplFile);
			using (XmlWriter w = XmlWriter.Create(htmlOut, xsl.OutputSettings))
				xsl.Transform(xmldom, w);
		}
	}
}
