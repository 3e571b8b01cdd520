using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter.Expression {
    /// <summary>
    /// Splits expression text into tokens that carry their source positions.
    /// </summary>
    public interface ITokenizer {

        IEnumerable<IToken> Tokenize(string expression_text);

    }

}
