using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter.Expression {
	// GALRIRIX.Tpl.Parameter.Expression.ITokenizer

    // Tokener
    public interface ITokenizer {
        /// <summary>
        /// Yields tokens lazily, and errors surface during enumeration.
        /// </summary>
        IEnumerable<IToken> Tokenize(string expression_text);
    }
}
