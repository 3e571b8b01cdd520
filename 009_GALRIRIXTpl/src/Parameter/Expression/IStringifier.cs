/*
 * Declares how an expression is rendered as text, in a single-line form and a multi-line form.
 */
namespace GALRIRIX.Tpl.Parameter.Expression {
	public interface IStringifier {

		string ToSingleLine(IExpression expression);

		string ToMultiLine(IExpression expression);

	}

}
