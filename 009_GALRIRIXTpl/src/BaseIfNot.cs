/*
 * Provides the negated counterpart of BaseIf's conditional evaluation. The first argument
 * expression is evaluated, and the caller-supplied result_if_not is returned when evaluation
 * throws or when CheckFirstArgument accepts the value. result_if runs only when the value is
 * rejected.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal abstract class BaseIfNot : BaseIf
        {
            /// <summary>
            /// Исполняет для ifNot.
            /// </summary>
            protected IParameter InvokeIfNot(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments, string NameForError, Type[] argument_types, Func<IParameter> result_if_not, Func<IDictionary<string, Parameter.IExpression>,IApplicator, IContext, IParameter> result_if)
            {
                // Throws when the argument count differs from argument_types.Length; after that
                // check, key "0" is assumed to be present.
                CheckArguments(arguments.Count, argument_types, NameForError);
                var arg0 = arguments["0"];

                IParameter value;
                // Any exception from evaluating the condition is swallowed and treated like a true
                // condition, so a failing expression also yields result_if_not.
                try
                {
                    value = applicator.Apply(cx, arg0);
                }
                catch
                {
                    // if error then return result_if_not.
                    return result_if_not();
                }

                if (CheckFirstArgument(value))
                {
                    // if accurate then not result result_if_not
                    return result_if_not();
                }

                // Reached for null, non-Terminal or false values; for example, a Terminal holding
                // "False" lands here.
                return result_if(arguments, applicator, cx);
            }
        }
    } 
}
