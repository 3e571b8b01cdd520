using GALRIRIX.Tpl.Fragment;

namespace GALRIRIX.Tpl.Parameter {
	/// <summary>
	/// "Направленный текст" -- это текст, который можно вложить в параметр, который формируется на основании подстановки
	/// текста вместо выражения.
	/// </summary>
	public interface IDirectText : IParameter {

		/// <summary>
		/// Text to be substituted in place of the expression.
		/// </summary>
		string Text { get; }

	}

}
