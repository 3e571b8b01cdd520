namespace GALRIRIX.Tpl {
    /// <summary>
    /// Any parameter value: a terminal, a collection, an object or direct text.
    /// </summary>
    public interface IParameter {
    }
}
