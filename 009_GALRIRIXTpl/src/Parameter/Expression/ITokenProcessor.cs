using System.Linq;

namespace GALRIRIX.Tpl.Parameter.Expression {
    /// <summary>
    /// General parser and generator have not destinguished some completly different things and my solve of this problem is interesting.
    /// In comparison to parser-generator solutions this solution combined parser-generator, which processes contextual tokens related to some complex things.
    /// This processor processes tokens and every token matches other know tokens, 'tokens stack'.
    /// So smallest composition builds from two tokens. First token classifies input token, second token adapts input tone to result stack of tokens.
    /// </summary>
    public interface ITokenProcessor {

        /// <summary>
        /// Feeds tokens one at a time; the bool return reports whether this processor took the
        /// token.
        /// </summary>
        bool ProcessToken(IToken token);

        /// <summary>
        /// Gives the expression built from the tokens processed so far.
        /// </summary>
        IExpression GetParsedResult();

        /// <summary>
        /// Writes the processor's internal state to writer, each line starting with prefix.
        /// </summary>
        void Trace(string prefix, System.IO.TextWriter writer);

    }

}
