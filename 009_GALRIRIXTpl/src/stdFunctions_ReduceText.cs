/*
 * Shortens text to a maximum length and marks the cut with "...". Argument 0 is the text and
 * argument 1 the limit, which is parsed with int.Parse, so non-numeric text throws
 * FormatException.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal class ReduceText : ACallByValueFunction
        {
            private static readonly Type[] argument_types = new Type[] 
            {
                typeof(Parameter.ITerminal),
                typeof(Parameter.ITerminal)
            };

            public static readonly IFunction Instance = new ReduceText();

            const string TextLongPostfix = "...";

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                IParameter[] pars = CheckArguments(arguments, argument_types, GetType().Name);
                Parameter.ITerminal par0 = (Parameter.ITerminal)pars[0];
                Parameter.ITerminal par1 = (Parameter.ITerminal)pars[1];

                string text = par0.Value.ToString();
                int alloved_len = int.Parse(par1.Value.ToString());

                // Text that fits is returned as the same parameter object, not a copy.
                if (text.Length <= alloved_len)
                    return par0;
                // The result is exactly alloved_len characters long: "Hello world" with 8 keeps
                // "Hello" and becomes "Hello...". A limit below 3 gives Substring a negative
                // length, which throws ArgumentOutOfRangeException.
                return new Parameter.Terminal(text.Substring(0, alloved_len - TextLongPostfix.Length) + TextLongPostfix);
            }

        } 
    }
}
