/*
 * Splits template text into alternating plain-text and mark fragments in one left-to-right scan,
 * creating them through the injected IFabric. Templates are tried in list order, so the first
 * whose opening string ends at the current character wins. Parse is a lazy iterator that pumps
 * Windows Forms messages before each yield, and each enumeration rescans the text.
 */
using System.Collections.Generic;
using System.Linq;

using System.Windows.Forms;


namespace GALRIRIX.Tpl.Fragment {
	// GALRIRIX.Tpl.Fragment.Parser
	
    public class Parser : GALRIRIX.Tpl.Fragment.IParser {
		public Parser(IEnumerable<GALRIRIX.Tpl.Fragment.IMarkTemplate> mark_templates, IFabric fabric) {
			m_MarkTemplates = mark_templates;
			m_Fabric = fabric;
		}
		// by default
		public static IParser Create_v0()  {
			return new Parser(MarkTemplates_v0.Instance.Templates, Fabric.Instance);
		}


        #region утилиты разбора текста
        /// <summary>
        /// True when str is a suffix of template[iFragmentStart..iFragmentFinal]; a span shorter
        /// than str gives false, e.g. span "ab{" (0..2) with "{" compares only template[2].
        /// </summary>
        private static bool EndsWith(string template, int iFragmentStart, int iFragmentFinal, string str) {
            int cnt = iFragmentFinal - iFragmentStart + 1;
            if (str.Length > cnt)
                return false;
            int sw = iFragmentFinal - str.Length + 1;
            for (int i = 0; i < str.Length; ++i)
                if (str[i] != template[sw + i])
                    return false;
            return true;
        }

        #endregion


        #region IParser
            IEnumerable<IFragment> IParser.Parse(string tpl_text) {
            // search first mark
                IMarkTemplate mtpl = null;
                int iFragmentStart = 0;
                string MarkStart = null;

                // A null MarkStart means plain text is being scanned; otherwise it holds the open
                // mark's opening string, and iFragmentStart is the first character after it.
                for (int iFragmentFinal = 0; iFragmentFinal < tpl_text.Length; ++(iFragmentFinal)) {

                    if (MarkStart == null) {
                        mtpl = m_MarkTemplates.FirstOrDefault(m => EndsWith(tpl_text, iFragmentStart, iFragmentFinal, m.Start));

                        if (mtpl == null){
                            continue;
                        }

                        // A doubled one-character opening is an escape: with "{", "a{{b" yields
                        // Original "a{", and moving iFragmentStart two ahead leaves an empty span
                        // so the second brace cannot match.
                        if (1 == mtpl.Start.Length && iFragmentFinal + 1 < tpl_text.Length && tpl_text[iFragmentFinal] == tpl_text[iFragmentFinal + 1]) {
                            Application.DoEvents();
                            yield return m_Fabric.CreateOriginal(tpl_text, iFragmentStart, iFragmentFinal);
                            iFragmentStart = iFragmentFinal + 2;
                            continue;
                        }

                        Application.DoEvents();
                        // Text before the opening character; this is an empty span when the mark
                        // starts right at iFragmentStart.
                        yield return m_Fabric.CreateOriginal(tpl_text, iFragmentStart, iFragmentFinal - 1);

                        MarkStart = mtpl.Start;
                        iFragmentStart = iFragmentFinal + 1;
                        continue;
                    }
                    // ищем закрытие фигурной скобки
                    IMarkTemplate mtpl2 = m_MarkTemplates.FirstOrDefault(m => m.Start == MarkStart && EndsWith(tpl_text, iFragmentStart, iFragmentFinal, m.Final));

                    // Only templates sharing the current opening string can close the mark; the
                    // first whose closing string ends here goes to the fabric.
                    if (mtpl2 == null){
                        continue;
                    }
                    
                    // A doubled one-character closing does not close the mark: the second
                    // character is skipped and both stay in the mark's text.
                    if (1 == mtpl2.Final.Length && iFragmentFinal + 1 < tpl_text.Length && tpl_text[iFragmentFinal] == tpl_text[iFragmentFinal + 1]) {
                        ++iFragmentFinal;
                        continue;
                    }
                    
                    Application.DoEvents();
                    // The span runs from the opening character (iFragmentStart - 1) through the
                    // closing one.
                    yield return m_Fabric.CreateMark(tpl_text, iFragmentStart - 1, iFragmentFinal, mtpl2);

                    MarkStart = null;
                    iFragmentStart = iFragmentFinal + 1;
                }
                Application.DoEvents();
                // Remaining text becomes a last Original, created directly rather than through the
                // fabric; it may be empty, and an unclosed mark's text after its opening ends up
                // here.
                yield return new Original(tpl_text, iFragmentStart, tpl_text.Length - 1);
            }

            private IFabric m_Fabric;
			private IEnumerable<IMarkTemplate> m_MarkTemplates;

 #endregion

        }
    }
