/*
 * Declares one operation that takes a string of text and returns a string.
 */
namespace GALRIRIX.Tpl.Fragment {
    public interface ITextStripper {

        string Strip(string text);

    }

}
