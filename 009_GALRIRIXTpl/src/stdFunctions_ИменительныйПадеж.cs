/*
 * AMorphFunction subclass registered as ИменительныйПадеж; Invoke returns the Именительный
 * property of the IСклоняемое it receives.
 */
using Slepov.Russian.Morpher;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class ИменительныйПадеж : AMorphFunction
        {
            public static readonly IFunction Instance = new ИменительныйПадеж();

            protected override string Invoke(IСклоняемое склоняемое)
            {
                return склоняемое.Именительный;
            }
        }
    }
}
