using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter {
    /// <summary>
    /// An ordered list of expressions.
    /// </summary>
    public interface IExpressions : IList<IExpression> {
    }
}
