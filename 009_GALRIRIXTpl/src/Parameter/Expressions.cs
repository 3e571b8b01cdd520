/*
 * A plain list of expressions that also satisfies IExpressions, with no added behaviour.
 */
namespace GALRIRIX.Tpl.Parameter
{
    class Expressions: System.Collections.Generic.List<IExpression>, IExpressions
    {
    }
}
