using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        /// <summary>
        /// IfNot(cond) returns a one-item collection with the current item when cond is false. An
        /// error in evaluation gives the empty collection, the same as true.
        /// </summary>
        internal class IfNot : BaseIfNot, IFunction
        {
            /// <summary>
            /// Список типов аргументов функции
            /// </summary>
            private static readonly Type[] argument_types = new Type[] 
                                {
                                    typeof(Parameter.ITerminal)
                                };

            public static readonly IFunction Instance = new IfNot();

            /// <summary>
            /// Фунция IfNot: первый аргумент любой. Если после исполнения он равен true или вычисляется с ошибкой, то возвращается пустая коллекция, иначе коллекция из текущего элемента.
            /// </summary>
            public override IParameter Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
                return InvokeIfNot(applicator, cx, arguments, "IfNot", argument_types, () =>
                {
                    // result_if_not - case value==true
                    return CreateEmptyCollectionParameter();
                },
                (aarguments, aapplicator, acx) =>
                {
                    // result_if_accurate - case value==false
                    return new Collection { acx.Current };
                });

            }
        }
    } 
}
