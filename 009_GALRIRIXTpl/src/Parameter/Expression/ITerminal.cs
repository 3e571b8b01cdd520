namespace GALRIRIX.Tpl.Parameter.Expression {
    /// <summary>
    /// A terminal value can have multiple values that do not change variety points that are determined during the development process.
    /// </summary>
    public interface ITerminal : IExpression, ITraceable {

        /// <summary>
        /// Same name as Parameter.ITerminal but a separate type: this one is an expression node.
        /// </summary>
        object Value { get; }

    }
}
