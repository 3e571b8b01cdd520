/*
 * Contracts for creating fragments from a span of template text, and for marks that expose their
 * template and text.
 */
namespace GALRIRIX.Tpl.Fragment {
    public interface IFabric {
        IOriginal CreateOriginal(string tpl_text, int StartPosition, int FinalPosition);
        IMark CreateMark(string tpl_text, int StartPosition, int FinalPosition, IMarkTemplate mtpl);
    }

    public interface IMark : IWithOriginalText {
        IMarkTemplate MarkTemplate { get; }
        string Text { get; }
    }
}
