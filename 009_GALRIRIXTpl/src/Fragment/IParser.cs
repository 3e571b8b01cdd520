using System.Collections.Generic;

namespace GALRIRIX.Tpl.Fragment {
    /// <summary>
    /// Фрагментирует шаблон
    /// </summary>
    public interface IParser {

        /// <summary>
        /// Разбивает входной текст шаблона на фрагменты.
        /// </summary>
        /// <param name="template">Текст шаблона</param>
        /// <returns>Список фрагментов</returns>
        IEnumerable<IFragment> Parse(string template);

    }

}
