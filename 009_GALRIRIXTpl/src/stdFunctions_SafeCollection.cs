/*
 * Evaluates its single argument and returns an empty collection instead of propagating any
 * exception thrown during that evaluation.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter.Expression;
using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal class SafeCollection : IFunction
        {
            public static readonly IFunction Instance = new SafeCollection();
            private static readonly Type[] argument_types1 = new Type[1];

            IParameter IFunction.Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
                // Accepts exactly one argument of any type. This check is outside the try block,
                // so a wrong count still throws.
                CheckArguments(arguments.Count, argument_types1, "SafeCollection");

                var val = arguments.First().Value;

                IParameter result;
                try
                {
                    result = applicator.Apply(cx, val);
                }
                catch (Exception)
                {
                    result = CreateEmptyCollectionParameter();
                }
                return result;
            }
        }
    } 
}
