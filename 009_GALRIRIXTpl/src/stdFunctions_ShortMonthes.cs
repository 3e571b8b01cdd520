/*
 * Turns a month count into a short years-and-months string; a null value or one that is not an
 * integer gives an empty string.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal class ShortMonthes : ACallByValueFunction
        {
            private static readonly Type[] argument_types = new Type[] 
            {
                typeof(Parameter.ITerminal)
            };

            public static readonly IFunction Instance = new ShortMonthes();

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                IParameter[] pars = CheckArguments(arguments, argument_types, GetType().Name);
                Parameter.ITerminal par0 = (Parameter.ITerminal)pars[0];

                int x;
                if ((par0 != null) && (par0.Value != null) && int.TryParse(par0.Value.ToString(), out x))
                    return new Parameter.Terminal(Format(x));
                return new Parameter.Terminal("");
            }

            /// <summary>
            /// Example: 27 gives 2 years and 3 months, so "2 г.3 мес." with no space between the
            /// parts. 12 gives "1 г.", and 0 or any negative count gives an empty string.
            /// </summary>
            private string Format(int monthes)
            {
                int years = monthes / 12;
                int months = monthes - years * 12;
                StringBuilder sb = new StringBuilder();
                if (years > 0)
                {
                    sb.Append(years);
                    sb.Append(" г."); //г - года.
                }
                if (months > 0)
                {
                    sb.Append(months);
                    sb.Append(" мес.");
                }
                return sb.ToString();
            }
        } 
    }
}
