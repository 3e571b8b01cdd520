/*
 * A template no-op: it accepts exactly one terminal argument, validated after evaluation, and
 * always yields an empty-string terminal, so the argument text never appears in the output.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class Comment : ACallByValueFunction
        {
            private static readonly Type[] argument_types = new Type[] { typeof(Parameter.ITerminal) };
            public static readonly IFunction Instance = new Comment();

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                // A wrong count or a non-terminal argument still throws, so a malformed call fails
                // the template.
                CheckArguments(arguments, argument_types, GetType().Name);
                return CreateEmptyParameter();
            }
        }
    }
}
