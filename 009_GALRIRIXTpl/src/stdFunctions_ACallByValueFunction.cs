/*
 * Adapts functions that need already-evaluated arguments to IFunction. The explicit Invoke
 * evaluates each argument expression with the applicator in the given context, keeps the same
 * keys, and passes the results to the abstract Invoke.
 */
using System.Collections.Generic;
using IApplicator = GALRIRIX.Tpl.Parameter.Expression.IApplicator;

using Parameter = GALRIRIX.Tpl.Parameter;
using IExpression = GALRIRIX.Tpl.Parameter.IExpression;

namespace GALRIRIX.Tpl
{
	public partial class stdFunctions
	{
        public abstract class ACallByValueFunction : IFunction, ICallByValueFunction
        {
			public abstract IParameter Invoke(IDictionary<string, IParameter> arguments);
			IParameter IFunction.Invoke(IApplicator applicator, IContext cx, IDictionary<string, IExpression> arguments)
			{
				// A null argument dictionary stays null, which CheckArguments treats as zero
				// arguments.
				IDictionary<string, IParameter> invoke_arguments = null;
				if (null != arguments)
				{
					invoke_arguments = new Dictionary<string, IParameter>();
					foreach (KeyValuePair<string, IExpression> pair in arguments)
					{
						// Evaluation is eager and follows dictionary enumeration order; an
						// exception from any argument propagates before the abstract Invoke runs.
						invoke_arguments.Add(pair.Key, applicator.Apply(cx, pair.Value));
					}
				}
				return Invoke(invoke_arguments);
			}
        }
	}
}
