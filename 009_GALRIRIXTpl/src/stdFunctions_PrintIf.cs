/*
 * Evaluates the first argument and, only when it is a Terminal whose value converts to true,
 * evaluates and returns the second argument. Otherwise, including when the first argument throws,
 * it returns an empty-string terminal without evaluating the second.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal class PrintIf : BaseIf, IFunction
        {
            /// <summary>
            /// InvokeIf enforces only the count; these types appear only in the signature of its
            /// error message.
            /// </summary>
            private static readonly Type[] argument_types = new Type[] 
                                {
                                    null,
                                    typeof(Parameter.ITerminal)
                                };

            public static readonly IFunction Instance = new PrintIf();

            public override IParameter Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
                // Фунция PrintIf:первый аргумент любой. Если после исполнения он не определен (is null), то исполнять второй нету нужды.
                return InvokeIf(applicator, cx, arguments, "PrintIf", argument_types, () => 
                    {
                        // result_if_not - case value==null
                        return CreateEmptyParameter();
                    }, 
                    (aarguments, aapplicator, acx) =>{
                        // result_if_accurate - case value!=null
                        var arg1 = aarguments["1"];
                        // Uses the outer cx instead of acx; InvokeIf passes that same context to
                        // this callback, so the two are identical.
                        return aapplicator.Apply(cx, arg1);
                    });
            }
        }
    } 
}
