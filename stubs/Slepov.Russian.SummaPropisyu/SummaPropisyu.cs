// Stand-in for the Slepov.Russian.СуммаПрописью library (not served): the words come from
// Humanizer's Russian ToWords; the unit form after them is chosen by the Russian plural rule.
using System;
using System.Globalization;
using Humanizer;

namespace Slepov.Russian.СуммаПрописью
{
    /// <summary>Grammatical gender of a unit.</summary>
    public enum РодЧисло
    {
        Мужской
    }

    /// <summary>A unit of measure: its gender and its forms for 1, 2 and 5.</summary>
    public interface IЕдиницаИзмерения
    {
        РодЧисло РодЧисло { get; }
        string ПослеЕдиницы(long n);
    }

    public class ЕдиницаИзмерения : IЕдиницаИзмерения
    {
        private readonly string one, few, many;

        public ЕдиницаИзмерения(РодЧисло род, string one, string few, string many)
        {
            РодЧисло = род;
            this.one = one;
            this.few = few;
            this.many = many;
        }

        public РодЧисло РодЧисло { get; }

        public string ПослеЕдиницы(long n)
        {
            n = Math.Abs(n);
            if (n % 100 / 10 == 1) return many;
            switch (n % 10)
            {
                case 1: return one;
                case 2: case 3: case 4: return few;
                default: return many;
            }
        }
    }

    public static class Число
    {
        private static readonly CultureInfo ru = new CultureInfo("ru-RU");

        /// <summary>The whole part of the number in words, then the unit form when it has one.</summary>
        public static string Пропись(decimal число, IЕдиницаИзмерения единица)
        {
            long n = (long)decimal.Truncate(число);
            string words = n.ToWords(GrammaticalGender.Masculine, ru);
            string unit = единица.ПослеЕдиницы(n);
            return string.IsNullOrEmpty(unit) ? words : words + " " + unit;
        }
    }
}
