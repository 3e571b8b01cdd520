/*
 * Declares a traceable expression node that also exposes a log item.
 */
namespace GALRIRIX.Tpl.Parameter.Expression {
	public interface IError : IExpression, ITraceable {

		ILogItem LogItem { get; }

	}

}
