using System.Collections.Generic;

namespace GALRIRIX.Tpl.Fragment {
	// GALRIRIX.Tpl.Fragment.IParser

    public interface IParser {
        /// <summary>
        /// Yields fragments lazily, so the work happens during enumeration.
        /// </summary>
        IEnumerable<IFragment> Parse(string tpl_text);
    }

}
