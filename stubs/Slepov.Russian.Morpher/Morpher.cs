// Stand-in for the Slepov.Russian.Morpher declension library (not served): Проанализировать gives
// an object whose every case form is the text as given (no declension is done).
namespace Slepov.Russian.Morpher
{
    /// <summary>A hint about the word given to the analyser.</summary>
    public enum Признак
    {
    }

    /// <summary>The case forms of an analysed text.</summary>
    public interface IСклоняемое
    {
        string Именительный { get; }
        string Родительный { get; }
        string Дательный { get; }
        string Винительный { get; }
        string Творительный { get; }
        string Предложный { get; }
        string ПредложныйБезПредлога { get; }
    }

    /// <summary>The analyser.</summary>
    public class Склонятель
    {
        public IСклоняемое Проанализировать(string text)
        {
            return Проанализировать(text, new Признак[0]);
        }

        public IСклоняемое Проанализировать(string text, Признак[] признаки)
        {
            return text == null ? null : new Склоняемое(text);
        }

        private class Склоняемое : IСклоняемое
        {
            private readonly string text;
            public Склоняемое(string text) { this.text = text; }
            public string Именительный { get { return text; } }
            public string Родительный { get { return text; } }
            public string Дательный { get { return text; } }
            public string Винительный { get { return text; } }
            public string Творительный { get { return text; } }
            public string Предложный { get { return text; } }
            public string ПредложныйБезПредлога { get { return text; } }
        }
    }
}
