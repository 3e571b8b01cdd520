/*
 * Extension that reads the whole file into memory, then passes its text to the parser's Parse
 * method.
 */
using System.Collections.Generic;
using System.IO;

namespace GALRIRIX.Tpl {
	// GALRIRIX.Tpl.ExtensionMethods

	public static class FragmentParserMethods {
		public static IEnumerable<IFragment> ParseFile(this Fragment.IParser parser
		, string file_path) {
			return parser.Parse(File.ReadAllText(file_path));
		}
	}
}
