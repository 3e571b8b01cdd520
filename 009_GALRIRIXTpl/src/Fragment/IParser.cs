using System.Collections.Generic;

namespace GALRIRIX.Tpl.Fragment {
	// GALRIRIX.Tpl.Fragment.IParser

    /// <summary>
    /// Фрагментирует шаблон
    /// </summary>
    public interface IParser {

        /// <summary>
        /// Разбивает входной текст шаблона на фрагменты.
        /// Yields fragments lazily, so the work happens during enumeration.
        /// </summary>
        /// <param name="template">Текст шаблона</param>
        /// <returns>Список фрагментов</returns>
        IEnumerable<IFragment> Parse(string template);

    }

}
