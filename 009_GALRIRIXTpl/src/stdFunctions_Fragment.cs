/*
 * Ignores its argument expressions entirely, evaluating none of them, and always returns a new
 * empty collection.
 */
using System.Collections.Generic;

using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal class Fragment : IFunction
        {
            public static readonly IFunction Instance = new Fragment();
			
			IParameter IFunction.Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
				return CreateEmptyCollectionParameter();
            }
        }
	}
}
