/*
 * Converts integer text into words through Число.Пропись. Empty input gives an empty terminal, and
 * any other text that is not converted is returned unchanged.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;
using Slepov.Russian.СуммаПрописью;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal class InWords : ACallByValueFunction
        {
            private static readonly Type[] argument_types = new Type[] { typeof(Parameter.ITerminal) };
            public static readonly IFunction Instance = new InWords();

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                IParameter[] pars = CheckArguments(arguments, argument_types, GetType().Name);
                Parameter.ITerminal par0 = (Parameter.ITerminal)pars[0];
                string op = par0 == null || par0.Value == null ? null : par0.Value.ToString();
                if (String.IsNullOrEmpty(op))
                {
                    return CreateEmptyParameter();
                }
                // The unit has empty word forms, so only the number words are produced, using the
                // Мужской gender value.
                IЕдиницаИзмерения ЕдиницаРазрядов = new ЕдиницаИзмерения(РодЧисло.Мужской, "", "", "");
                Decimal Value;
                // Text containing '.' or ',' is never converted: "12.5" is returned as is, while
                // "12" is converted. For other text, Decimal.TryParse decides.
                if ((op.IndexOf('.') < 0) && (op.IndexOf(',') < 0) && Decimal.TryParse(op, out Value))
                {
                    // Пёрвод числа в пропись.
                    return new Parameter.Terminal(Число.Пропись(Value, ЕдиницаРазрядов));
                }
                return new Parameter.Terminal(op);
            }

        }
    }
}
