/*
 * AMorphFunction subclass registered as РодительныйПадеж; Invoke returns the Родительный property
 * of the IСклоняемое it receives.
 */
using Slepov.Russian.Morpher;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class РодительныйПадеж : AMorphFunction
        {
            public static readonly IFunction Instance = new РодительныйПадеж();

            protected override string Invoke(IСклоняемое склоняемое)
            {
                return склоняемое.Родительный;
            }
        }
    }
}
