namespace GALRIRIX.Tpl.Fragment {
    /// <summary>
    /// Template text copied into the result as is.
    /// </summary>
    public interface IOriginal : IWithOriginalText {
    }
}
