/*
 * Declares a traceable expression node with a name and an owner, which is itself an expression.
 */
using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl.Parameter.Expression {
	public interface IField : IExpression, ITraceable {

		string Name { get; }

		IExpression Owner { get; }

	}
}
