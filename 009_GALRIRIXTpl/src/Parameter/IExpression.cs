using GALRIRIX.Tpl.Fragment;

namespace GALRIRIX.Tpl.Parameter {
	/// <summary>
	/// Every expression node can be traced and evaluated against a context.
	/// </summary>
	public interface IExpression : ITraceable {

		/// <summary>
		/// Получаем просчитанное выражение с учетом контекста.
		/// </summary>
		/// <returns>Результат просчета выражения</returns>
		object Calculate( IContext cx );

	}
}
