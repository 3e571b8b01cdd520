/*
 * Three expressions that read the context directly: the parent context's current parameter, the
 * root parameter and the current parameter. The parser produces them for "^", a leading "." and
 * the owner of a bare field name respectively.
 */
namespace GALRIRIX.Tpl.Parameter.Expression
{
    class GetPreviousParameter : BaseExpresion, IGetPreviousParameter
    {
        public override object Calculate(IContext cx)
        {
            return cx.Parent.Current;
        }
    }

    class GetRootParameter : BaseExpresion, IGetRootParameter
    {
        public override object Calculate(IContext cx)
        {
            return cx.Root;
        }
    }

    class GetCurrentParameter : BaseExpresion, IGetCurrentParameter
    {
        public override object Calculate(IContext cx)
        {
            return cx.Current;
        }
    }
}
