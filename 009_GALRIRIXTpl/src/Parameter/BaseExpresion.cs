/*
 * Default expression behaviour: evaluates to null and traces as its full type name on one line,
 * after the given indent.
 */
namespace GALRIRIX.Tpl.Parameter
{
    class BaseExpresion: IExpression
    {
        public virtual object Calculate(IContext cx)
        {
            return null;
        }

        public virtual void Trace(string line_tab, System.IO.TextWriter writer)
        {
            writer.Write(line_tab);
            writer.Write(GetType().FullName);
            writer.WriteLine();
        }
    }
}
