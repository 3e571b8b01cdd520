/*
 * Declares a terminal whose Value has type T and hides the object-typed Value inherited from
 * ITerminal.
 */
namespace GALRIRIX.Tpl.Parameter.Expression {
    public interface IGTerminal<T> : ITerminal, IExpression, ITraceable {

        new T Value { get; }

    }
    
}
