namespace GALRIRIX.Tpl.Parameter {
	/// <summary>
    /// A terminal value can have multiple values that do not change variety points that are determined during the development process.
    /// </summary>
    public interface ITerminal : IParameter {

        /*
         * Значение терминального элемента
         */
        object Value { get; }

    }

}
