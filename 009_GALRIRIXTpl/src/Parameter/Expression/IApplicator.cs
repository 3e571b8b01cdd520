/*
 * Declares how a parameter is produced from a context and an expression.
 */
namespace GALRIRIX.Tpl.Parameter.Expression
{
    public interface IApplicator
    {
        IParameter Apply(IContext cx, IExpression expression);
    }
}
