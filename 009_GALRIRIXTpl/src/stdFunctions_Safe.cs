/*
 * Evaluates its first argument and absorbs any exception. With one argument, a failure yields an
 * empty-string terminal; with two, the second argument is evaluated instead as a fallback.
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
        internal class Safe : IFunction
        {
            /// <summary>
            /// All entries are null, so any type is accepted and only the counts of one or two are
            /// checked.
            /// </summary>
            private static readonly Type[] argument_types1 = new Type [1];
            private static readonly Type[] argument_types2 = new Type [2];

            public static readonly IFunction Instance = new Safe();

            IParameter IFunction.Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
                // Any count other than one goes to the two-argument branch, whose check then
                // throws for counts such as 0 or 3.
                if (1 == arguments.Count)
                {
                    CheckArguments(arguments.Count, argument_types1, "Safe (она же ПустаяСтрокаЕслиОшибка)");
                    // First() takes the first enumerated entry rather than looking up key "0".
                    var a = arguments.First();
                    var val = a.Value;

                    IParameter result;
                    try
                    {
                        result = applicator.Apply(cx, val);
                    }
                    catch (Exception)
                    {
                        result = CreateEmptyParameter();
                    }
                    return result;
                }
                else
                {
                    CheckArguments(arguments.Count, argument_types2, "Safe (она же ПустаяСтрокаЕслиОшибка)");

                    var val0 = arguments.First().Value;

                    IParameter result;
                    try
                    {
                        result = applicator.Apply(cx, val0);
                    }
                    catch (Exception)
                    {
                        // The fallback is evaluated outside any handler, so an exception it throws
                        // propagates to the caller.
                        result = applicator.Apply(cx, arguments["1"]);
                    }
                    return result;
                }
            }
        }
    } 
}
