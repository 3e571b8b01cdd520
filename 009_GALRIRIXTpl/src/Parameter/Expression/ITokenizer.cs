using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter.Expression {
	// GALRIRIX.Tpl.Parameter.Expression.ITokenizer

    // Tokener
    /// <summary>
    /// Splits expression text into tokens that carry their source positions.
    /// </summary>
    public interface ITokenizer {

        /// <summary>
        /// Yields tokens lazily, and errors surface during enumeration.
        /// </summary>
        IEnumerable<IToken> Tokenize(string expression_text);

    }

}
