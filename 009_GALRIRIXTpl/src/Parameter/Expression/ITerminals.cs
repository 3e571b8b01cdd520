/*
 * Expression constants typed by value: each interface is a terminal over one .NET type, which is
 * string, int, bool, double or DateTime.
 */
namespace GALRIRIX.Tpl.Parameter.Expression {
    /// <summary>Typed constants of an expression.</summary>
    public interface IString : IGTerminal<string> {
    }

    public interface IInteger : IGTerminal<int> {
    }

    public interface IBool : IGTerminal<bool> {
    }

    public interface IDouble : IGTerminal<double> {
    }

    public interface IDateTime : IGTerminal<System.DateTime> {
    }
}
