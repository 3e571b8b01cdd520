/*
 * AMorphFunction subclass registered as ТворительныйПадеж; Invoke returns the Творительный
 * property of the IСклоняемое it receives.
 */
using Slepov.Russian.Morpher;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class ТворительныйПадеж : AMorphFunction
        {
            public static readonly IFunction Instance = new ТворительныйПадеж();

            protected override string Invoke(IСклоняемое склоняемое)
            {
                return склоняемое.Творительный;
            }
        }
    }
}
