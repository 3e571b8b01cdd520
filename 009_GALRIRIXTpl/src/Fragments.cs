/*
 * Shared fragment plumbing: a plain list type for fragment sequences, and a base class holding a
 * template string with inclusive start and final indexes. Extension methods measure a fragment and
 * cut its text out of a template, print debug trace lines, and write fragments' original text back
 * out. Marked blocks are expanded recursively as start mark, inner fragments, then final mark.
 */
using GALRIRIX.Tpl.Fragment;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace GALRIRIX.Tpl
{
    /// <summary>
    /// Коллекция фрагментов
    /// </summary>
    public class Fragments : List<IFragment>, IFragments
    {
    }

    /// <summary>
    /// Базовый фрагмент для наследования
    /// </summary>
    class BaseFragment : IFragment
    {
        /// <summary>
        /// The whole template text, shared by fragments; StartPosition and FinalPosition index into
        /// it.
        /// </summary>
        internal string Template;

        /// <summary>
        /// Оригинальный текст фрагмента
        /// </summary>
        string _OriginalText;
        /// <summary>
        /// Cut from Template on first read and cached; later changes to Template or the positions
        /// do not alter the cached text.
        /// </summary>
        public string OriginalText
        {
            get
            {
                if (_OriginalText == null)
                {
                    _OriginalText = Template.Substring(StartPosition, this.GetOriginalLength());
                }
                return _OriginalText;
            }
        }
        /// <summary>
        /// Конструктор
        /// </summary>
        /// <param name="template">Шаблон - к которому относится этот фрагмент</param>
        /// <param name="start">Стартовая позиция</param>
        /// <param name="final">Финальная позиция</param>
        internal BaseFragment(string template, int start, int final)
        {
            Template = template;
            StartPosition = start;
            FinalPosition = final;
        }

        /// <summary>
        /// Copy constructor: takes the same template reference and the same positions.
        /// </summary>
        internal BaseFragment(BaseFragment bf)
            : this(bf.Template, bf.StartPosition, bf.FinalPosition)
        {
        }

        public int StartPosition { get; internal set; }
        public int FinalPosition { get; internal set; }

        public virtual void Trace(string line_tab, TextWriter writer)
        {
            writer.Write(line_tab);
            this.TraceFirstLineText(writer);
            writer.WriteLine();
        }
    }

    /// <summary>
    /// Расширения интерфейса IFragment
    /// </summary>
    public static class FragmentMethods
    {
        /// <summary>
        /// Возвращает длину оригинального тектса фрагмента
        /// </summary>
        /// <param name="f">Фрагмент</param>
        /// <returns>Длина</returns>
        public static int GetOriginalLength(this IFragment f)
        {
            // Positions are inclusive, so start 4 and final 9 give 6 characters, and a
            // one-character fragment has equal positions.
            return f.FinalPosition - f.StartPosition + 1;
        }

        /// <summary>
        /// Получает текст фрагмента из текста шаблона
        /// </summary>
        /// <param name="fragment">Фрагмент</param>
        /// <param name="tpl_text">Текст шаблона</param>
        /// <returns>Оригинальный текст фрагмента</returns>
        public static string GetOriginalSubstring(this IFragment fragment, string tpl_text)
        {
            // Cuts from the given text rather than from the fragment's own Template, so the result
            // matches only when tpl_text is the text the positions were computed on.
            return tpl_text.Substring(fragment.StartPosition, fragment.GetOriginalLength());
        }

        /// <summary>
        /// Печатает строку состояния для фрагмента
        /// </summary>
        internal static void TraceFirstLineText(this IFragment fragment, TextWriter writer)
        {
            // Writes the full type name padded to 30 characters, then the positions padded to 5
            // each, so start 12 and final 340 print as " (   12,  340)".
            writer.Write(fragment.GetType().FullName.PadRight(30, ' '));
            writer.Write(" ({0},{1})", fragment.StartPosition.ToString().PadLeft(5, ' '), fragment.FinalPosition.ToString().PadLeft(5, ' '));
        }

        /// <summary>
        /// After the base line come the delimiters: the start one padded on the left and the final
        /// one on the right to four characters, so "{{" and "}}" print as "  {{..}}  ".
        /// </summary>
        internal static void TraceFirstLineText(this Fragment.IMark mark, TextWriter writer)
        {
            ((IFragment)mark).TraceFirstLineText(writer);
            // MarkTemplate
            writer.Write("{0}..{1}", mark.MarkTemplate.Start.PadLeft(4, ' '), mark.MarkTemplate.Final.PadRight(4, ' '));
        }

        internal static void TraceFirstLineText(this Fragment.IParameterized parameterized, TextWriter writer)
        {
            ((Fragment.IMark)parameterized).TraceFirstLineText(writer);
            // A parameterized mark without an expression prints exactly like a plain mark.
            if (parameterized.Expression != null)
            {
                writer.Write(" ");
                writer.Write(parameterized.Expression.ToString());
            }
        }

        public static void Trace(this IEnumerable<IFragment> fragments, string line_tab, TextWriter writer)
        {
            foreach (var f in fragments)
            {
                f.Trace(line_tab, writer);
            }
        }

        /// <summary>
        /// Печатает на writer оригинальные строки фрагментов через splitter
        /// </summary>
        /// <param name="marked">Составной фрагмент</param>
        /// <param name="writer">Куда печатать</param>
        /// <param name="tpl_text">Текст шаблона</param>
        /// <param name="splitter">Разделитель</param>
        public static void TraceOriginalSubstrings(this Fragment.IMarked marked, TextWriter writer, string tpl_text, string splitter)
        {
            marked.StartMark.TraceOriginalSubstrings(writer, tpl_text, splitter);
            marked.InternalFragments.TraceOriginalSubstrings(writer, tpl_text, splitter);
            marked.FinalMark.TraceOriginalSubstrings(writer, tpl_text, splitter);
        }

        /// <summary>
        /// Marked blocks recurse into the start mark, the inner fragments and the final mark. Any
        /// other fragment is written as its substring followed by the splitter, so the splitter
        /// follows every leaf, the last one included.
        /// </summary>
        public static void TraceOriginalSubstrings(this IFragment fragment, TextWriter writer, string tpl_text, string splitter)
        {
            var marked = fragment as Fragment.IMarked;
            if (marked != null)
            {
                marked.TraceOriginalSubstrings(writer, tpl_text, splitter);
                return;
            }
            writer.Write(fragment.GetOriginalSubstring(tpl_text));
            writer.Write(splitter);
        }

        public static void TraceOriginalSubstrings(this IEnumerable<IFragment> fragments, TextWriter writer, string tpl_text, string splitter)
        {
            foreach (var f in fragments)
            {
                f.TraceOriginalSubstrings(writer, tpl_text, splitter);
            }
        }

        public static void TraceOriginalSubstrings(this IEnumerable<IFragment> fragments, TextWriter writer, string tpl_text)
        {
            fragments.TraceOriginalSubstrings(writer, tpl_text, "");
        }

        /// <summary>
        /// Creates or overwrites file_path through StreamWriter and closes it when done.
        /// </summary>
        public static void TraceOriginalSubstrings(this IEnumerable<IFragment> fragments, string file_path, string tpl_text, string splitter)
        {
            using (TextWriter writer = new StreamWriter(file_path))
            {
                fragments.TraceOriginalSubstrings(writer, tpl_text, splitter);
            }
        }

        public static void TraceOriginalSubstrings(this IEnumerable<IFragment> fragments, string file_path, string tpl_text)
        {
            fragments.TraceOriginalSubstrings(file_path, tpl_text, "");
        }

        /// <summary>
        /// Copies the sequence into a new Fragments list by appending in order; an empty sequence
        /// gives an empty list.
        /// </summary>
        public static Fragments CreateFragments(this IEnumerable<IFragment> efragments)
        {
            return efragments.Aggregate(new Fragments(), (Fragments fragments, IFragment fragment) =>
            {
                fragments.Add(fragment);
                return fragments;
            });
        }
    }
}
