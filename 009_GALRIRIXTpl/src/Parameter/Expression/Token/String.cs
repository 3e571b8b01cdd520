using System;


namespace GALRIRIX.Tpl.Parameter.Expression.Token {
	// GALRIRIX.Tpl.Parameter.Expression.Token.String

	internal class String : AToken, IString {
	}
}
