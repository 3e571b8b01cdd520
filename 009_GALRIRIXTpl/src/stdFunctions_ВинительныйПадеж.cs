/*
 * AMorphFunction subclass registered as ВинительныйПадеж; Invoke returns the Винительный property
 * of the IСклоняемое it receives.
 */
using Slepov.Russian.Morpher;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class ВинительныйПадеж : AMorphFunction
        {
            public static readonly IFunction Instance = new ВинительныйПадеж();

            protected override string Invoke(IСклоняемое склоняемое)
            {
                return склоняемое.Винительный;
            }
        }
    }
}
