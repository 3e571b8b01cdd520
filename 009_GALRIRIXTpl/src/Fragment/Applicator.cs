/*
 * Renders a sequence of template fragments into a TextWriter by dispatching each fragment on its
 * type. Original text goes to the writer strategy unchanged. Parameterized fragments evaluate
 * their expression against the context and write the resulting direct text or terminal value.
 * Marked fragments evaluate their start mark to a collection and render their inner fragments once
 * per item, each in a ChildContext. Expression errors and evaluation exceptions are caught. They
 * are reported through the WriteError overloads, which log when a log is set and write the
 * resolver's text in place of the output.
 */
using System;
using System.Collections.Generic;
using System.IO;
using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl.Fragment
{
    /// <summary>
    /// Maps an error number to the text that is written into the rendered output. It is virtual so
    /// a subclass can change the wording; the default for number 5 is " Ошибка5 ", with its
    /// surrounding spaces.
    /// </summary>
    public class ErrorTextResolver
    {
        public virtual string GetTextError(int number)
        {
            return string.Format(" Ошибка{0} ", number);
        }
    }

    public class Applicator : IApplicator
    {
        /// <summary>
        /// Defaults to the shared pass-through writer; only the Create_v0 path replaces it.
        /// </summary>
        private IWriterToTemplate m_Writer = SimpleWriterToTemplate.Instance;
        private ILog m_Log;
        /// <summary>
        /// Evaluates an expression against a context; no constructor shown replaces this shared
        /// instance.
        /// </summary>
        private GALRIRIX.Tpl.Parameter.Expression.IApplicator m_ExpressionApplicator = GALRIRIX.Tpl.Parameter.Expression.Applicator.Instance;
        /// <summary>
        /// Never null after construction, because the constructor substitutes a default resolver.
        /// </summary>
        private readonly ErrorTextResolver m_Resolver;

        /// <summary>
        /// Sole entry point; every other method here is private and reached through InternalApply.
        /// </summary>
        void IApplicator.Apply(IEnumerable<IFragment> tpl_fragments, IContext cx, TextWriter writer)
        {
            InternalApply(tpl_fragments, cx, writer);
        }

        private void InternalApply(IEnumerable<IFragment> tpl_fragments, IContext cx, TextWriter writer)
        {
            foreach (var tpl_fragment in tpl_fragments)
            {
                Apply(tpl_fragment, cx, writer);
            }
        }

        /// <summary>
        /// Checks run in a fixed order, so a fragment implementing several interfaces is handled by
        /// the first match: IOriginal, then IParameterized, then IMarked. An unrecognised fragment
        /// writes error text instead of throwing.
        /// </summary>
        private void Apply(IFragment fragment, IContext cx, TextWriter writer)
        {
            var original = fragment as IOriginal;
            if (original != null)
            {
                m_Writer.WriteOriginalText(writer, original.OriginalText);
                return;
            }
            var parameterized = fragment as IParameterized;
            if (parameterized != null)
            {
                // пока только параметризованные фрагменты так умеют обрабатываться
                Apply(parameterized, cx, writer);
                return;
            }
            var marked = fragment as IMarked;
            if (marked != null)
            {
                Apply(marked, cx, writer);
                return;
            }
            WriteError(writer, "Неизвестный тип фрагмента!");
        }

        /// <summary>
        /// Only a parameterized start mark whose value is a collection is accepted. Each item gets
        /// a new ChildContext chained to cx, and InternalApply recurses into the inner fragments,
        /// so nested marks nest contexts. An empty collection writes nothing.
        /// </summary>
        private void Apply(IMarked marked, IContext cx, TextWriter writer)
        {
            // для IMarked - первым делом обрабатывается верхнеуровневый фрагмент
            var start_mark = marked.StartMark as IParameterized;
            if (start_mark == null)
            {
                WriteError(writer, "Ожидался параметризованный маркер!");
                return;
            }
            // A null result writes nothing more; any error has already been written by
            // SafeApplyParameters.
            IParameter parameter = SafeApplyParameters(start_mark, cx, writer);
            if (parameter != null)
            {
                var pc = parameter as GALRIRIX.Tpl.Parameter.ICollection;
                if (pc == null)
                {
                    WriteError(writer, "Ожидалась коллекция!");
                    return;
                }

                foreach (var item in pc)
                {
                    var children_cx = new ChildContext(cx, pc, item);
                    InternalApply(marked.InternalFragments, children_cx, writer);
                }
            }
        }

        /// <summary>
        /// Returns the evaluated parameter, or null after writing an error. A caller cannot tell an
        /// error from an expression that evaluated to null.
        /// </summary>
        private IParameter SafeApplyParameters(IParameterized parameterized, IContext cx, TextWriter writer)
        {
            var expression = parameterized.Expression;
            var perror = expression as GALRIRIX.Tpl.Parameter.Expression.IError;
            if (perror != null)
            {
                // An expression that failed to parse carries its own log item; only its number is
                // written, and it is not added to m_Log here.
                WriteError(writer, perror.LogItem.Number);
                return null;
            }
            else
            {
                try
                {
                    return m_ExpressionApplicator.Apply(cx, expression);
                }
                catch (Exception ex)
                {
                    // The exception message, expression text and original fragment text go into
                    // the log item, so the log shows which fragment failed.
                    WriteError(writer, new LogItem("Ошибка при вычислении выражения: " + ex.Message,
                        parameterized.ExpressionText, parameterized.OriginalText, ex));
                    return null;
                }
            }
        }

        /// <summary>
        /// The kind of parameter decides the output. Direct text is written as is, a terminal's
        /// value is written through the writer strategy as its ToString() text, and anything else,
        /// such as an object or a collection, writes error text.
        /// </summary>
        private void Apply(IParameterized parameterized, IContext cx, TextWriter writer)
        {
            IParameter parameter = SafeApplyParameters(parameterized, cx, writer);
            if (parameter != null)
            {
                var dt = parameter as IDirectText;
                if (dt != null)
                {
                    // Bypasses m_Writer, so the writer strategy cannot alter direct text.
                    writer.Write(dt.Text);
                    return;
                }
                var terminal = parameter as ITerminal;
                if (terminal != null)
                {
                    m_Writer.WriteInsteadOfMark(writer, terminal.Value.ToString());
                }
                else
                {
                    WriteError(writer, "Не могу вставить в шаблон не терминальный параметр!");
                }
            }
        }

        private void WriteError(TextWriter writer, int number)
        {
            m_Writer.WriteError(writer, m_Resolver.GetTextError(number));
        }

        /// <summary>
        /// The overloads chain together: the text becomes a LogItem, the LogItem is logged, and its
        /// number is resolved to error text for m_Writer.
        /// </summary>
        private void WriteError(TextWriter writer, string txt)
        {
            WriteError(writer, new LogItem(txt));
        }

        private void WriteError(TextWriter writer, LogItem li)
        {
            m_Log?.Add(li);
            WriteError(writer, li.Number);
        }

        /// <summary>
        /// Only the resolver can be chosen here; m_Writer keeps its field default and m_Log stays
        /// null, so logging is skipped.
        /// </summary>
        public Applicator(ErrorTextResolver resolver = null)
        {
            m_Resolver = resolver ?? new ErrorTextResolver();
        }

        /// <summary>
        /// The public constructor leaves m_Log unset, so errors are only logged by an
        /// instance built through Create_v0.
        /// </summary>
        private Applicator(ILog log, IWriterToTemplate writer, ErrorTextResolver resolver)
            : this(resolver)
        {
            // Runs after this(resolver), overriding the field initializer values.
            m_Log = log;
            m_Writer = writer;
        }

        /// <summary>
        /// The only way to supply a log and writer strategy; it returns the interface, so callers
        /// go through the explicit Apply.
        /// </summary>
        public static IApplicator Create_v0(ILog log, IWriterToTemplate writer, ErrorTextResolver resolver = null)
        {
            return new Applicator(log, writer, resolver);
        }
    }
}
