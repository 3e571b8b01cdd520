/*
 * AMorphFunction subclass registered as ПредложныйБезПредлога; Invoke returns the same-named
 * property of the IСклоняемое, unlike ПредложныйПадеж, which reads Предложный.
 */
using Slepov.Russian.Morpher;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class ПредложныйБезПредлога : AMorphFunction
        {
            public static readonly IFunction Instance = new ПредложныйБезПредлога();

            protected override string Invoke(IСклоняемое склоняемое)
            {
                return склоняемое.ПредложныйБезПредлога;
            }
        }
    }
}
