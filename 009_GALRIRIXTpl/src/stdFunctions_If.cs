using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        /// <summary>
        /// If(cond) is meant as a collection filter. It returns a one-item collection holding the
        /// current item when cond is true, and an empty collection otherwise.
        /// </summary>
        internal class If : BaseIf, IFunction
        {
            private static readonly Type[] argument_types = new Type[] 
                                {
                                    typeof(Parameter.ITerminal)
                                };

            public static readonly IFunction Instance = new If();

            /// <summary>
            /// Фунция If: первый аргумент любой. Если после исполнения он не определен (is null) или равен false, то требуется вернуть пустую колекцию.
            /// </summary>
            public override IParameter Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
                return InvokeIf(applicator, cx, arguments, "If", argument_types, () =>
                {
                    // result_if_not - case value==false
                    return CreateEmptyCollectionParameter();
                },
                    (aarguments, aapplicator, acx) =>{
                        // result_if_accurate - case value==true
                        return new Collection { acx.Current};
                });

            }
        }
    } 
}
