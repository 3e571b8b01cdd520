/*
 * Trims text at both ends. With one argument it removes whitespace; with a second it removes any
 * of that argument's characters. The result is always a new Terminal, even when nothing was
 * removed.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
	public partial class stdFunctions
	{
		internal class Trim : ACallByValueFunction
		{
            /// <summary>
            /// Signatures are tried in order, the one-argument form first; a call matching neither
            /// throws stdFunctions.AggregateException.
            /// </summary>
            private static readonly Type[][] argument_types = new Type[][] 
            {
                new Type [] { typeof(Parameter.ITerminal) },
                new Type[] 
                {
                    typeof(Parameter.ITerminal),
                    typeof(Parameter.ITerminal)
                }
            };

			public static readonly IFunction Instance = new Trim();
			
			public override IParameter Invoke(IDictionary<string, IParameter> arguments)
			{
				IParameter[] pars = CheckArguments(arguments, argument_types, GetType().Name);
				Parameter.ITerminal par0 = (Parameter.ITerminal)pars[0];
                string op = par0.Value == null ? String.Empty : par0.Value.ToString();

                if (1 == pars.Length)
                {
                    // A null value in op or tc is taken as empty text; an empty tc trims whitespace.
                    return new Parameter.Terminal(op.Trim());
                }
                else
                {
                    Parameter.ITerminal par1 = (Parameter.ITerminal)pars[1];
                    string tc = par1.Value == null ? String.Empty : par1.Value.ToString();
                    // The second argument is a set of characters, not a substring: "abXba" trimmed
                    // with "ab" gives "X".
                    return new Parameter.Terminal(op.Trim(tc.ToCharArray()));
                }
			}
		}
	}
}
