/*
 * Writes template text as RTF and strips RTF back to plain text. Colorize copies the text between
 * fragments unchanged and replaces each mark with its template's start and final strings around a
 * blue group holding the mark's inner text. The writer classes share one helper that escapes text
 * through code page 1251, and write errors in red and substituted text either plain or blue.
 * RtfTextStripper walks the text once, dropping braces and control words and turning \'hh escapes
 * back into characters through the same code page.
 */
using System.Collections.Generic;
using System.IO;
using System.Text;


namespace GALRIRIX.Tpl.Fragment
{
  public class Rtf
  {
    /// <summary>
    /// These select color-table entries 6 and 2; the trailing space ends the control word, so the
    /// text that follows is not read as part of it.
    /// </summary>
    public const string txtRedColorTag = @"\cf6 ";
    public const string txtBlueColorTag = @"\cf2 ";

    protected static string SafePrepareTextForRtf(string data)
    {
      StringBuilder sb = new StringBuilder();
      // Each encoded byte is written as \'hh ("A" becomes \'41), so braces and backslashes in the
      // data never act as RTF syntax.
      Encoding rtfEncoding = Encoding.GetEncoding(1251);

      byte[] byteData = rtfEncoding.GetBytes(data);
      foreach (byte b in byteData)
      {
        sb.AppendFormat(@"\'{0:X2}", b);
      }

      return sb.ToString();
    }

    public static void Colorize(
      string tpl_text, IEnumerable<IFragment> fragments, TextWriter writer)
    {
      // next is the first index not yet written; FinalPosition is inclusive, so a fragment
      // spanning 3..7 sets next to 8.
      int next = 0;
      foreach (IFragment f in fragments)
      {
        // The second character of an escaped "##" or "]]" lies between fragments; it is kept.
        if (f.StartPosition > next) writer.Write(tpl_text.Substring(next, f.StartPosition - next));
        next = f.FinalPosition + 1;
        IMark m = f as IMark;

        // A fragment that is not a mark is copied as it stands.
        if (m == null)
        {
          writer.Write(FragmentMethods.GetOriginalSubstring(f, tpl_text));
          continue;
        }

        string free = FragmentMethods.GetOriginalSubstring(f, tpl_text);
        
        // Drops the first and last character of the mark's original text; a substring shorter than
        // 2 characters makes Substring throw.
        string inside = free.Substring(1, free.Length - 2);

        IMarkTemplate template = m.MarkTemplate;

        writer.Write(template.Start);

        writer.Write("{");
        writer.Write(txtBlueColorTag);
        writer.Write(inside);
        writer.Write("}");

        writer.Write(template.Final);
      }
    }
  }


  /// <summary>
  /// Writes original text raw and errors as red escaped groups; subclasses choose how text that
  /// replaces a mark is written.
  /// </summary>
  public abstract class BaseWriterToTemplateRtf : Rtf, IWriterToTemplate
  {
    public abstract void WriteInsteadOfMark(TextWriter writer, string text);
    
    /// <summary>
    /// Written without escaping, unlike error text and text that replaces a mark.
    /// </summary>
    void IWriterToTemplate.WriteOriginalText(TextWriter writer, string text)
    {
      writer.Write(text);
    }


    void IWriterToTemplate.WriteError(TextWriter writer, string text)
    {
      writer.Write("{" + txtRedColorTag);
      writer.Write(SafePrepareTextForRtf(text) + "}");
    }
  }


  public class WriterToTemplateRtf : BaseWriterToTemplateRtf
  {
    /// <summary>
    /// One shared, stateless instance.
    /// </summary>
    public static readonly IWriterToTemplate Instance = new WriterToTemplateRtf();

    public override void WriteInsteadOfMark(TextWriter writer, string text)
    {
      writer.Write(SafePrepareTextForRtf(text));
    }
  }

  public class WriterToTemplateRtf_ColorizeMarkers : BaseWriterToTemplateRtf
  {
    public static readonly IWriterToTemplate Instance = new WriterToTemplateRtf_ColorizeMarkers();

    public override void WriteInsteadOfMark(TextWriter writer, string text)
    {
        writer.Write("{" + txtBlueColorTag);
        writer.Write(SafePrepareTextForRtf(text) + "}");
    }
  }

  public class RtfTextStripper : ITextStripper
  {
    public static readonly ITextStripper Instance = new RtfTextStripper();

    private static bool SymbolShouldBeSkipped(char c)
    {

      // These characters end a control word; outside one, Strip drops all of them except the
      // space.
      return ' ' == c || '\r' == c || '\n' == c || '{' == c || '\'' == c || '\\' == c || '}' == c;
    }



    private void StripQuotedSymbol(string text, ref int i, StringBuilder sb)
    {
      // Moves i from the quote to the first hex digit; two digits, at i and i+1, must follow.
      i = i + 1;
      if (i + 1 >= text.Length)
        throw new System.Exception("После \\' должно быть как минимум ещё 2 символа!");
      

      Encoding rtfEncoding = Encoding.GetEncoding(1251);
      string hexedSymbol = text.Substring(i, 2);
      int iSymbol = System.Convert.ToInt32(hexedSymbol, 16);

      string symbol = rtfEncoding.GetString(new byte[] {(byte) iSymbol});

      sb.Append(symbol);

      // Leaves i on the second hex digit so the caller's i++ steps past it: for \'41 at index 0, i
      // ends at 3 and the loop resumes at 4.
      i = i + 1;
    }

    private void StripKeyword(string text, ref int i)
    {
      // If no delimiter follows, i reaches text.Length and the caller's loop ends.
      do
      {
        char c = text[i];
        if (SymbolShouldBeSkipped(c))
        {
          // A space delimiter belongs to the control word and is passed over; any other
          // delimiter is revisited by the caller's i++.
          if (' ' != c) i = i - 1;
          return;
        }

        i = i + 1;
      } while (i < text.Length);
    }


    private void StripSlashed(string text, ref int i, StringBuilder sb)
    {
      i = i + 1;
      if (i >= text.Length)
        throw new System.Exception("После \\ должны быть ещё символы!");

      char c = text[i];
      if ('\'' == c)
      {
        StripQuotedSymbol(text, ref i, sb);
        return;
      }

      // Any escape other than \' is treated as a control word and yields no output.
      StripKeyword(text, ref i);
    }

    


    string ITextStripper.Strip(string text)
    {
      StringBuilder sb = new StringBuilder();

      // The helpers move i by reference, so each character is visited at most once.
      for (int i = 0; i < text.Length; i++)
      {
        char c = text[i];
        if ('\\' == c)
        {
          StripSlashed(text, ref i, sb);
          continue;
        }
        // Skipped symbols are dropped; a space outside a control word is text and is kept.
        if (SymbolShouldBeSkipped(c) && ' ' != c)
          continue;

        sb.Append(c);
      }

      return sb.ToString();
    }
  }


}
