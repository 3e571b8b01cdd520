/*
 * Shared evaluation for conditional template functions. InvokeIf checks the argument count,
 * evaluates only argument "0" through the applicator and passes control to one of two callbacks. A
 * failure while evaluating the condition, a null result or a value CheckFirstArgument rejects all
 * lead to result_if_not. Only a truthy Terminal reaches result_if, which receives the unevaluated
 * arguments and decides what else to evaluate.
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
        /// <summary>
        /// Общий класс для if и ifNot 
        /// </summary>
        internal abstract class BaseIf : IFunction
        {
            public abstract IParameter Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments);

            /// <summary>
            /// Общая реализация для If и PrintIf. Проверяет число аргументов, вычисляет первый и выбирает результат.
            /// </summary>
            protected IParameter InvokeIf(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments, string NameForError, Type[] argument_types, Func<IParameter> result_if_not, Func<IDictionary<string, Parameter.IExpression>, IApplicator, IContext, IParameter> result_if)
            {
                CheckArguments(arguments.Count, argument_types, NameForError);
                var arg0 = arguments["0"];

                IParameter value;
                // Any exception raised while evaluating the condition, not only a false value,
                // becomes the else branch.
                try
                {
                    value = applicator.Apply(cx, arg0);
                }
                catch
                {
                    // if error then return result_if_not.
                    return result_if_not();
                }

                if (!CheckFirstArgument(value))
                {
                    // if (value==null || not accurate) then not result result_if_not
                    return result_if_not();
                }

                return result_if(arguments, applicator, cx);
            }

            /// <summary>
            /// Метод проверяет первый аргумент
            /// </summary>
            protected bool CheckFirstArgument(IParameter par0)
            {
                if (par0 == null)
                {
                    return false;
                }

                GALRIRIX.Tpl.Parameter.Terminal terminal = par0 as GALRIRIX.Tpl.Parameter.Terminal;
                try
                {
                    return terminal != null && Convert.ToBoolean( terminal.Value );
                }
                catch (FormatException)
                {
                    return false;
                }
            }
        }
    }
}
