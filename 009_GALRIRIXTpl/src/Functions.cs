/*
 * Contracts for named template functions and their context: a context chains to its parent,
 * exposes root and current parameters, and resolves functions by name. IFunction gets named
 * expressions plus an applicator; ICallByValueFunction gets named parameter values.
 */
using System.Collections.Generic;
using System.Windows.Forms;


namespace GALRIRIX.Tpl {
    public interface IApplicatorFunctions : IFunctions {
        void AddFunction(string name, IFunction func);
    }

    public interface IContext: IFunctions {
        IContext Parent {get;}
        Parameter.ICollection ParentCollection {get;}
        IParameter Root { get; }
        IParameter Current {get;}
    }

    public interface IFunction {
        IParameter Invoke(Parameter.Expression.IApplicator applicator, IContext cx
	    , IDictionary<string, Parameter.IExpression> arguments);
	    
    }

    public interface ICallByValueFunction {
    	IParameter Invoke(IDictionary<string, IParameter> arguments);
    }
}
