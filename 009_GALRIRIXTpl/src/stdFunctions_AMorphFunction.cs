/*
 * Shared base for the case-form functions. It validates a single terminal argument, runs its text
 * through the shared Склонятель analyzer, and asks the subclass for one form of the result.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal abstract class AMorphFunction : ACallByValueFunction
        {
            private static readonly Type[] argument_types = new Type[] { typeof(Parameter.ITerminal) };

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                IParameter[] pars = CheckArguments(arguments, argument_types, GetType().Name);
                Parameter.ITerminal par0 = (Parameter.ITerminal)pars[0];
                // Null or empty text short-circuits to an empty-string terminal without calling
                // the analyzer.
                string op = par0 == null || par0.Value == null ? null : par0.Value.ToString();
                if (String.IsNullOrEmpty(op))
                {
                    return CreateEmptyParameter();
                }
                Slepov.Russian.Morpher.IСклоняемое ic = stdFunctions.Склонятель.Проанализировать(op);
                // When analysis returns null, the original text is returned unchanged, so
                // unrecognized input passes through.
                return new Parameter.Terminal(ic==null ? op : Invoke(ic) );
            }
            /// <summary>
            /// Each subclass chooses which property of the analyzed value to return.
            /// </summary>
            protected abstract string Invoke(Slepov.Russian.Morpher.IСклоняемое склоняемое);
        }
    }
}
