namespace GALRIRIX.Tpl.Fragment {
    /// <summary>
    /// Any fragment that can report the exact template text it came from.
    /// </summary>
    public interface IWithOriginalText : IFragment, ITraceable {

        /// <summary>
        /// Исходное содержание фрагмента
        /// </summary>
        string OriginalText { get; }

    }

}
