/*
 * Define lets a template declare function names at run time. It scans its argument expressions
 * without evaluating them, and for each call named "Func" it takes the name of the call in that
 * Func's first argument and adds it to the shared dictionary given at creation, mapped to
 * EmptyCollection. Define itself returns an empty string. EmptyCollection and Empty ignore their
 * arguments and return an empty collection and an empty text respectively.
 */
using GALRIRIX.Tpl.Parameter.Expression;
using System.Collections.Generic;
using IApplicator = GALRIRIX.Tpl.Parameter.Expression.IApplicator;
using Parameter = GALRIRIX.Tpl.Parameter;
using IExpression = GALRIRIX.Tpl.Parameter.IExpression;

namespace GALRIRIX.Tpl
{
    partial class stdFunctions
    {
        internal class Define : IFunction
        {
            private IDictionary<string, IFunction> m_Functions;

            /// <summary>
            /// Arguments that are not function expressions named "Func" are skipped silently.
            /// </summary>
            IParameter IFunction.Invoke(IApplicator applicator, IContext cx, IDictionary<string, IExpression> arguments)
            {
                foreach (var p in arguments.Values)
                {
                    GALRIRIX.Tpl.Parameter.Expression.IFunction func = p as GALRIRIX.Tpl.Parameter.Expression.IFunction;

                    if ((func != null) && (func.Name == "Func"))
                    {
                        DefineFunction(func);
                    }
                }
                return CreateEmptyParameter();
            }

            /// <summary>
            /// Func must carry keys "0" and "1". For a Func whose argument "0" is a call named
            /// Rows, the name Rows is added and later calls to Rows yield an empty collection. Add
            /// rejects a name that is already present.
            /// </summary>
            private void DefineFunction(GALRIRIX.Tpl.Parameter.Expression.IFunction func)
            {
                IDictionary<string, GALRIRIX.Tpl.Parameter.IExpression> arguments = func.Arguments;
                IExpression arg0 = arguments["0"];
                IExpression arg1 = arguments["1"];

                GALRIRIX.Tpl.Parameter.Expression.IFunction func0 = arg0 as GALRIRIX.Tpl.Parameter.Expression.IFunction;

                m_Functions.Add(func0.Name, EmptyCollection.Instance); // пустой коллекцией подменяем определяемую функцию
            }

            private Define(IDictionary<string, IFunction> functions)
            {
                m_Functions = functions;
            }

            /// <summary>
            /// The constructor is private, so the target dictionary can only be supplied through
            /// this factory.
            /// </summary>
            public static IFunction Create(IDictionary<string, IFunction> functions)
            {
                return new Define(functions);
            }
        }

        internal class EmptyCollection : ACallByValueFunction
        {
            public static readonly IFunction Instance = new EmptyCollection();

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                return CreateEmptyCollectionParameter();
            }
        }

        internal class Empty : ACallByValueFunction
        {
            public static readonly IFunction Instance = new Empty();

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                return CreateEmptyParameter();
            }
        }
    }
}
