/*
 * Contract for looking up a template function by its name.
 */
namespace GALRIRIX.Tpl {
    public interface IFunctions {
        IFunction GetFunctionByName(string name);
    }
}
