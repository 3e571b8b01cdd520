namespace GALRIRIX.Tpl.Parameter.Expression.Token {
	// GALRIRIX.Tpl.Parameter.Expression.Token.Numeral

	internal class Numeral : AToken, INumeral {
	}
}
