/*
 * AMorphFunction subclass registered as ДательныйПадеж; Invoke returns the Дательный property of
 * the IСклоняемое it receives.
 */
using Slepov.Russian.Morpher;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class ДательныйПадеж : AMorphFunction
        {
            public static readonly IFunction Instance = new ДательныйПадеж();

            protected override string Invoke(IСклоняемое склоняемое)
            {
                return склоняемое.Дательный;
            }
        }
    }
}
