/*
 * Concrete kinds of fragment found in a template: plain original text spans, marks bounded by a
 * start and a final string, parameterized marks carrying an expression, and marked blocks pairing
 * a start and a final mark around inner fragments. Positions are inclusive indexes into the shared
 * template string, and tracing prints one indented line per fragment.
 */
using System.IO;

namespace GALRIRIX.Tpl.Fragment
{
    /// <summary>
    /// Оригинальный текст, который надо перенести в результат "как есть"
    /// </summary>
    class Original : BaseFragment, IOriginal
    {
        internal Original(string template, int start, int final)
            : base(template, start, final)
        {
        }
    }

    /// <summary>
    /// Pair of delimiter strings that open and close a mark.
    /// </summary>
    class MarkTemplate : IMarkTemplate
    {
        public string Start { get; set; }

        public string Final { get; set; }

        public MarkTemplate(string s, string f)
        {
            Start = s;
            Final = f;
        }
    }

    /// <summary>
    /// Маркер - кусок текста, ограниченный специальными метками, с помощью которых
    /// описывается некие шаблонные преобразования, в том числе для образование составного
    /// фрагмента
    /// </summary>
    class Mark : BaseFragment, IMark
    {
        public IMarkTemplate MarkTemplate { get; private set; }

        /// <summary>
        /// Text between the delimiters. With template "ab{{x}}c", delimiters "{{" and "}}", start 2
        /// and final 6: pos is 4 and the length is 6 - 4 - 2 + 1 = 1, giving "x".
        /// </summary>
        public string Text
        {
            get
            {
                int pos = StartPosition + MarkTemplate.Start.Length;
                return Template.Substring(StartPosition + MarkTemplate.Start.Length,
                    FinalPosition - pos - MarkTemplate.Final.Length + 1);
            }
        }

        internal Mark(string template, int start, int final, IMarkTemplate mtpl)
            : base(template, start, final)
        {
            MarkTemplate = mtpl;
        }

        public override void Trace(string line_tab, TextWriter writer)
        {
            writer.Write(line_tab);
            this.TraceFirstLineText(writer);
            writer.WriteLine();
        }
    }

    /// <summary>
    /// Пара маркеров, которые ограничают кусок текста шаблона
    /// Обзовем это - фрагментом
    /// </summary>
    class Marked : IMarked
    {
        public IMark StartMark { get; internal set; }

        public IMark FinalMark { get; internal set; }

        public IFragments InternalFragments { get; internal set; }

        /// <summary>
        /// Only StartMark is set here; FinalMark must be assigned before FinalPosition or Trace is
        /// used, because both read it.
        /// </summary>
        internal Marked(Mark mark)
        {
            StartMark = mark;
            InternalFragments = new Fragments();
        }

        int IFragment.StartPosition
        {
            get { return StartMark.StartPosition; }
        }

        int IFragment.FinalPosition
        {
            get { return FinalMark.FinalPosition; }
        }

        /// <summary>
        /// Prints the block's own line, then its marks two spaces deeper and its inner fragments
        /// four spaces deeper.
        /// </summary>
        void ITraceable.Trace(string line_tab, TextWriter writer)
        {
            writer.Write(line_tab);
            this.TraceFirstLineText(writer);
            writer.WriteLine();
            string line_int = line_tab + "  ";
            StartMark.Trace(line_int, writer);
            foreach (var i in InternalFragments)
            {
                i.Trace(line_int + "  ", writer);
            }
            FinalMark.Trace(line_int, writer);
        }
    }

    /// <summary>
    /// A mark whose inner text is bound to an expression; the fragment applicator evaluates
    /// Expression and writes its value, and ExpressionText goes into the log entry when evaluation
    /// fails.
    /// </summary>
    internal class Parameterized : Mark, IParameterized
    {
        public GALRIRIX.Tpl.Parameter.IExpression Expression { get; internal set; }

        public string ExpressionText { get; set; }

        internal Parameterized(string template, int start, int final, IMarkTemplate mtpl)
            : base(template, start, final, mtpl)
        {
        }

        public override void Trace(string line_tab, TextWriter writer)
        {
            writer.Write(line_tab);
            this.TraceFirstLineText(writer);
            writer.WriteLine();
        }
    }
}
