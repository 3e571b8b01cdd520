namespace GALRIRIX.Tpl.Parameter.Expression.Token {
	// GALRIRIX.Tpl.Parameter.Expression.Token.Literal

	internal class Literal : AToken, ILiteral {
	}
}
