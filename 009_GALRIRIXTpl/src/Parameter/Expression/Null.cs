/*
 * Expression with only the default behaviour: it evaluates to null and traces its type name.
 */
namespace GALRIRIX.Tpl.Parameter.Expression
{
    class Null : BaseExpresion
    {
    }
}
