using System.IO;

namespace GALRIRIX.Tpl.Fragment {
    /// <summary>
    /// Порожден из-за необходимости создавать различные представления требуемого шаблона (для разных языков программирования). 
    /// Интерфейс определяет сложное поведение для писателя, который собирает итоговый код.
    /// </summary>
    public interface IWriterToTemplate {

        /// <summary>
        /// Emits template text unchanged into the target language's output.
        /// </summary>
        void WriteOriginalText(TextWriter writer, string text);

        /// <summary>
        /// Emits the text that replaces a mark, in the target language's syntax.
        /// </summary>
        void WriteInsteadOfMark(TextWriter writer, string text);

        /// <summary>
        /// Emits an error message so that failures stay visible in the generated output.
        /// </summary>
        void WriteError(TextWriter writer, string text); 

    }

}
