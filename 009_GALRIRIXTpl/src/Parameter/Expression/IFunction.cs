/*
 * Declares a traceable expression node with a name and arguments, each an expression keyed by a
 * string.
 */
using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter.Expression
{
    public interface IFunction : IExpression, ITraceable
    {
        string Name { get; }

        IDictionary<string, IExpression> Arguments { get; }
    }
}
