/*
 * Base token for the expression tokenizer; positions and text are writable only inside the
 * assembly.
 */
namespace GALRIRIX.Tpl.Parameter.Expression {
	// GALRIRIX.Tpl.Parameter.Expression.AToken

	internal abstract class AToken: IToken {
		public int StartPosition {
			get;
			internal set;
		}
		public int FinalPosition {
			get;
			internal set;
		}
		public string Text {
			get;
			internal set;
		}
	}
}
