/*
 * AMorphFunction subclass registered as ПредложныйПадеж; Invoke returns the Предложный property of
 * the IСклоняемое it receives.
 */
using Slepov.Russian.Morpher;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class ПредложныйПадеж : AMorphFunction
        {
            public static readonly IFunction Instance = new ПредложныйПадеж();

            protected override string Invoke(IСклоняемое склоняемое)
            {
                return склоняемое.Предложный;
            }
        }
    }
}
