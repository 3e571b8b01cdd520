/*
 * Evaluates its single argument unless the current element is the last one of the enclosing
 * collection, in which case it yields an empty string. Outside any collection the argument is
 * always evaluated. For example, when iterating three items, the first two produce the argument's
 * text and the third produces nothing.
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
        internal class IfNotLast : IFunction
        {
            private static readonly Type[] argument_types = new Type[] 
                                {
                                    typeof(Parameter.ITerminal)
                                };

            public static readonly IFunction Instance = new IfNotLast();

            IParameter IFunction.Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
                // Only the argument count is checked; the ITerminal entry only appears in the
                // error signature.
                CheckArguments(arguments.Count, argument_types, GetType().Name);
                var arg0 = arguments["0"];

                ICollection cur_collection = cx.ParentCollection;
                if ((cur_collection != null) && (cur_collection.Last() == cx.Current))
                {
                    // if in context of last element
                    return CreateEmptyParameter();
                }

                return applicator.Apply(cx, arguments["0"]);
            }
        }
    } 
}
