/*
 * Declares how one expression is built from a sequence of tokens.
 */
using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter.Expression
{
    public interface IParser
    {
        IExpression Parse(IEnumerable<IToken> tokens);
    }
}
