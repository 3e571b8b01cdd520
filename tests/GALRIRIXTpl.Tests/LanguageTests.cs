using System;
using System.IO;
using System.Linq;
using GALRIRIX.Tpl;
using GALRIRIX.Tpl.Fragment;
using GALRIRIX.Tpl.Parameter;
using Xunit;
using Object = GALRIRIX.Tpl.Parameter.Object;
using Applicator = GALRIRIX.Tpl.Applicator;

namespace GALRIRIXTpl.Tests
{
    // Rules of the template language, rendered as plain text.
    public class LanguageTests
    {
        // Plain-text rendering of a template over a parameter tree.
        internal static Applicator Render(string template, IParameter data)
        {
            var a = new Applicator();
            a.TemplateWriter = SimpleWriterToTemplate.Instance;
            a.TextStripper = SimpleTextStripper.Instance;
            a.InitFragmentStack();
            a.txtTemplate = template;
            a.Apply(data, Path.GetTempFileName());
            return a;
        }

        static readonly IParameter Data = new Object(
            "Title", new Terminal("T"),
            "Flag", new Terminal(true),
            "Name", new Terminal("Иванов Иван Петрович"),
            "Text", new Terminal("  x  "),
            "None", null,
            "Items", new Collection(
                new Object("N", new Terminal("b"), "On", new Terminal(true)),
                new Object("N", new Terminal("a"), "On", new Terminal(false)),
                new Object("N", new Terminal("c"), "On", new Terminal(true))));

        [Theory]
        [InlineData("a##b]]c", "a#b]c")]                                  // doubled mark chars are literals
        [InlineData("#Title#-#.Title#", "T-T")]                             // field and root field
        [InlineData("#Items[#N#/#^.Title#;]#", "b/T;a/T;c/T;")]            // block per item, ^ is the enclosing item
        [InlineData("#Items[#N#{#IfNotLast(\",\")#}]#", "b{,}a{,}c{}")]   // IfNotLast skips the last item
        [InlineData("#Sort(Items, N)[#N#]#", "abc")]                        // Sort by a key
        [InlineData("#Items[#If(On)[#N#]#]#", "bc")]                        // If filters
        [InlineData("#Items[#IfNot(On)[#N#]#]#", "a")]
        [InlineData("#PrintIf(Flag, Title)#", "T")]
        [InlineData("#ФорматФИО(\"Ф и.о.\", Name)#", "Иванов И.П.")]
        [InlineData("[#Trim(Text)#]]", "[x]")]                               // a single ] would open a final mark
        [InlineData("[#Trim(None)#|#Trim(Text, None)#]]", "[|x]")]           // a null value trims as empty text
        [InlineData("#Safe(Missing, \"def\")#|#Safe(Missing)#|#Комментарий(Title)#", "def||")]
        [InlineData("#InWords(\"21\")#|#InWords(\"2.5\")#", "двадцать один|2.5")]
        [InlineData("#ShortMonthes(\"26\")#", "2 г.2 мес.")]
        [InlineData("#DateFormat(\"yyyy-MM\", \"2024-03-05\")#", "2024-03")]
        [InlineData("#ИменительныйПадеж(Name)#", "Иванов Иван Петрович")]
        [InlineData("#ReduceText(\"abcdefgh\", 6)#", "abc...")]
        [InlineData("#Items[#N#", "bac")]                                   // an unclosed block runs to the end
        [InlineData("#If(Safe(Missing))[#Title#]#", "")]                    // an empty condition is false
        public void RendersRule(string template, string expected)
        {
            var a = Render(template, Data);
            Assert.Equal(expected, a.txtResult);
            Assert.Empty(a.Log);
        }

        // Each error writes a numbered marker and a log entry with the same number.
        [Theory]
        [InlineData("x#Nope(Title)#y#Missing#z", "x Ошибка1 y Ошибка2 z", 2)]
        [InlineData("#Title(#", " Ошибка1 ", 1)]                              // parse error
        [InlineData("#DateFormat(\"d\", Title)#", " Ошибка1 ", 1)]            // not a date
        [InlineData("#Trim()#", " Ошибка1 ", 1)]                             // wrong argument count
        [InlineData("#Items#", " Ошибка1 ", 1)]                              // a collection is no text
        [InlineData("#Title Name#", " Ошибка1 ", 1)]                         // two names in one mark
        public void ErrorsAreNumberedInTextAndLog(string template, string expected, int count)
        {
            var a = Render(template, Data);
            Assert.Equal(expected, a.txtResult);
            Assert.Equal(Enumerable.Range(1, count), a.Log.ToArray().Select(i => i.Number));
        }

        // A failure outside the marks is caught by DoSafe and logged with a number too.
        [Fact]
        public void DoSafeLogsNumberedItem()
        {
            var a = new Applicator();
            a.DoSafe(() => { throw new InvalidOperationException("boom"); });
            Assert.Equal(1, a.Log.ToArray().Single().Number);
            Assert.Equal("boom", a.Log.ToArray().Single().ExceptionMessage);
        }

        // PrintDate gives one time for the whole table, read from its clock.
        [Fact]
        public void PrintDateIsFixedPerRun()
        {
            stdFunctions.PrintDate.time_provider = new GALRIRIX.Tpl.Test.TimeProvider();
            var a = Render("#PrintDate()#|#PrintDate()#", Data);
            string d = new DateTime(1976, 2, 3).ToString("D");
            Assert.Equal(d + "|" + d, a.txtResult);
        }

        // Colouring the marks of a template keeps the rest of it, escapes included.
        [Fact]
        public void ColorizeKeepsEscapes()
        {
            string tpl = "a##b#X#c]]d#L[e]#";
            var w = new StringWriter();
            Rtf.Colorize(tpl, Parser.Create_v0().Parse(tpl), w);
            Assert.Equal(@"a##b#{\cf2 X}#c]]d#{\cf2 L}[e]{\cf2 }#", w.ToString());
        }

        // The RTF writer escapes each value byte in cp1251 and writes an error red in its own group; the RTF stripper reads marks with RTF codes in them.
        [Fact]
        public void RtfWriterEscapesAndStripperReadsMarks()
        {
            var a = new Applicator();
            a.txtTemplate = @"{\b #Ti\b0 tle#}#X#.";
            a.Apply(new Object("Title", new Terminal("Я ;")), Path.GetTempFileName());
            Assert.Equal(@"{\b \'DF\'20\'3B}{\cf6 \'20\'CE\'F8\'E8\'E1\'EA\'E0\'31\'20}.", a.txtResult);
        }

        // The RTF stripper drops the space that ends a control word but keeps the spaces of the text.
        [Fact]
        public void RtfStripperKeepsSpacesOfText()
        {
            Assert.Equal("F(\"Ф и\", a b)", RtfTextStripper.Instance.Strip(@"F(""\'d4 \'e8"",\b0  a b)"));
        }
    }
}
