/*
 * Expression for a named function call whose arguments sit in a dictionary keyed by position ("0",
 * "1", ...) as the parser fills it. Arguments stays null for an empty call. Trace lists each key
 * with its argument expression indented below. ArgumentsCount treats null arguments as zero.
 */
using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter.Expression
{
    class Function : BaseExpresion, IFunction
    {
        #region IFunction Members

        public string Name { get; set; }

        public IDictionary<string, IExpression> Arguments { get; set; }

        #endregion

        void ITraceable.Trace(string line_tab, System.IO.TextWriter writer)
        {
            writer.Write(line_tab);
            writer.Write(GetType().FullName);
            writer.Write(" \"");
            writer.Write(Name);
            writer.Write("\"");
            writer.WriteLine();
            if (null != Arguments)
            {
                foreach (KeyValuePair<string, IExpression> arg in Arguments)
                {
                    writer.Write(line_tab + "  ");
                    writer.Write(arg.Key);
                    writer.WriteLine(":");
                    arg.Value.Trace(line_tab + "    ", writer);
                }
            }
        }
    }

    public static class FunctionMethods
    {
        static public int ArgumentsCount(this IFunction func)
        {
            return null != func.Arguments ? func.Arguments.Count : 0;
        }
    }
}
