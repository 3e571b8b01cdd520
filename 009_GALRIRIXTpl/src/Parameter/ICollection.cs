using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter {
	/*
	 * коллекция-список принимающая имя, тип, комментарий и значения
	 * это шаблон набора скалярных (или интегральных) однотипных встроенных типов
	 * либо комплексных интегральных типов данных
	 */

	public interface ICollection : IParameter, IEnumerable<IParameter> {

		/// <summary>
		/// Number of contained parameters; it should match what enumeration yields.
		/// </summary>
		int Count { get; }

	}
}
