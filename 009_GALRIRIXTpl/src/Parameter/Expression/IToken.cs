/*
 * Declares a token as its text together with integer start and final positions.
 */
namespace GALRIRIX.Tpl.Parameter.Expression {
    public interface IToken {

        string Text { get; }

        int StartPosition { get; }

        int FinalPosition { get; }

    }

}
