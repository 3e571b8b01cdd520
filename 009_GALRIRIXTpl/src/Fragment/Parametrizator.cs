/*
 * Walks a sequence of fragments lazily. For each parameterized fragment it strips the text,
 * collapses a doubled closing mark, then tokenizes and parses the result into an expression tree
 * that is stored back on the fragment. A parse failure is logged and replaced by an error
 * expression, so enumeration continues past it. Every fragment, parameterized or not, is yielded
 * in its original order.
 */
using System.Collections.Generic;
using System;

namespace GALRIRIX.Tpl.Fragment
{
    public class Parametrizator : IParametrizator
    {
        private ILog m_Log;
        private ITextStripper m_Text_stripper;
        
        /// <summary>
        /// Only a one-character mark is collapsed: with Final ")" the text "a))" becomes "a)". An
        /// empty or longer mark leaves the text unchanged.
        /// </summary>
        private string StripDoubleFinalSymbol(string text, string Final)
        {
            if (1 != Final.Length)
            {
                return text;
            }
            return text.Replace(Final + Final, Final);
        }

        IEnumerable<IFragment> IParametrizator.Parametrize(IEnumerable<IFragment> fragments)
        {
            // One parser and one tokenizer serve the whole enumeration.
            Parameter.Expression.Parser parser = new Parameter.Expression.Parser();
            Parameter.Expression.ITokenizer tokenizer = new Parameter.Expression.Tokenizer();

            foreach (var fragment in fragments)
            {
                if (fragment is Parameterized parameterized)
                {
                    string parameter_expression_text =  m_Text_stripper.Strip(parameterized.Text);
                    parameterized.ExpressionText = StripDoubleFinalSymbol(parameter_expression_text, parameterized.MarkTemplate.Final);
                    try
                    {
                        parameterized.Expression = parser.Parse(tokenizer.Tokenize(parameterized.ExpressionText));
                    }
                    catch (Exception ex)
                    {
                        ILogItem li = new LogItem("Не могу понять параметризованное выражение!", parameterized.ExpressionText, parameterized.OriginalText, ex);
                        m_Log.Add(li);
                        // The error expression keeps the same log item that was added to the log,
                        // and it evaluates to null.
                        parameterized.Expression = new Parameter.Expression.Error(li);
                    }
                }
                // Pumps the Windows Forms message queue between fragments, so the UI can process
                // events during a long run.
                System.Windows.Forms.Application.DoEvents();
                yield return fragment;
            }
        }

        private Parametrizator(ILog log, ITextStripper txt_stripper)
        {
            m_Log = log;
            m_Text_stripper = txt_stripper;
        }

        /// <summary>
        /// The constructor is private, so this is the only way to build an instance.
        /// </summary>
        public static IParametrizator Create_v0(ILog log, ITextStripper txt_stripper)
        {
            return new Parametrizator(log, txt_stripper);
        }
    }
}
