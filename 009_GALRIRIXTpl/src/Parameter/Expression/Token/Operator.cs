namespace GALRIRIX.Tpl.Parameter.Expression.Token {
	// GALRIRIX.Tpl.Parameter.Expression.Token.Operator

	internal class Operator : AToken, IOperator {
	}
}
