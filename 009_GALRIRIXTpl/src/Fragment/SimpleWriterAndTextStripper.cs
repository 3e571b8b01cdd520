/*
 * Pass-through implementations. The template writer writes original text, substituted values and
 * error text to the TextWriter unchanged, and the stripper returns its input as is; each is
 * stateless and exposes one shared Instance.
 */
using System.IO;

namespace GALRIRIX.Tpl.Fragment
{
    public class SimpleWriterToTemplate : IWriterToTemplate
    {
        public static readonly IWriterToTemplate Instance = new SimpleWriterToTemplate();

        void IWriterToTemplate.WriteOriginalText(TextWriter writer, string text)
        {
            writer.Write(text);
        }

        void IWriterToTemplate.WriteInsteadOfMark(TextWriter writer, string text)
        {
            writer.Write(text);
        }

        void IWriterToTemplate.WriteError(TextWriter writer, string text)
        {
            // Error text lands inline in the rendered result, between the surrounding output.
            writer.Write(text);
        }
    }

    public class SimpleTextStripper : ITextStripper
    {
        public static readonly ITextStripper Instance = new SimpleTextStripper();

        string ITextStripper.Strip(string text)
        {
            return text;
        }
    }
}
