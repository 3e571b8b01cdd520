/*
 * Generic constant expression that holds a typed value. The value is exposed untyped through
 * ITerminal, which Applicator wraps as a Parameter.Terminal, and Calculate returns it unchanged.
 * Subclasses fix the type to string, int, bool, double or DateTime. Trace prints the type name and
 * the value in quotes.
 */
namespace GALRIRIX.Tpl.Parameter.Expression
{
    class GTerminal<T> : BaseExpresion, IGTerminal<T>
    {
        #region ITerminal Members
        object ITerminal.Value
        {
            get
            {
                return Value;
            }
        }
        #endregion

        #region IGTerminal<Type> Members

        public T Value { get; set; }
        #endregion

        public override object Calculate(IContext cx)
        {
            return Value;
        }

        void ITraceable.Trace(string line_tab, System.IO.TextWriter writer)
        {
            writer.Write(line_tab);
            writer.Write(GetType().FullName);
            writer.Write(" \"");
            writer.Write(Value);
            writer.Write("\"");
            writer.WriteLine();
        }
    }
}

namespace GALRIRIX.Tpl.Parameter.Expression.Terminal
{
    class String : GTerminal<string>, IString
    {

    }

    class Integer : GTerminal<int>, IInteger
    {

    }

    class Bool : GTerminal<bool>, IBool
    { }

    class Double : GTerminal<double>, IDouble
    { }

   
    class DateTime : GTerminal<System.DateTime>, IDateTime
    {
    }
}
