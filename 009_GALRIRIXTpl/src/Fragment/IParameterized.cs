using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl.Fragment {
    /// <summary>
    /// Marks a fragment that carries a parameter expression, keeping both its source text and its
    /// evaluated form.
    /// </summary>
    public interface IParameterized : IMark, IWithOriginalText, ITraceable {

        string ExpressionText { get; }

        /// <summary>
        /// Евалуированное выражение, разбит на токены и просчитано.
        /// </summary>
        IExpression Expression { get; }

    }

}
