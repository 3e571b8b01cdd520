/*
 * One log entry: a message, optional illustrated and unstripped text, and the message and stack
 * trace copied from an exception. Each constructor fills a different subset of these, and Log
 * assigns Number when the entry is added through ILog. ToString returns Text alone when there is
 * neither an exception message nor illustrated text; otherwise it builds a multi-line block.
 */
using System;
using System.Text;

namespace GALRIRIX.Tpl
{
  public class LogItem : ILogItem
  {
    public string ExceptionMessage { get; set; }

    public string ExceptionStackTrace { get; set; }

    public string Text { get; set; }

    /// <summary>
    /// Stays 0 unless Log's ILog.Add sets it to the 1-based position.
    /// </summary>
    public int Number { get; set; }

    public string Illustratedtext { get; set; }

    public string Unstrippedtext { get; set; }

    public LogItem()
    {
    }

    /// <summary>
    /// Only the message and stack trace strings are kept, not the exception itself; a null e throws
    /// NullReferenceException.
    /// </summary>
    private void LoadException(Exception e)
    {
        ExceptionMessage = e.Message;
        ExceptionStackTrace = e.StackTrace;
    }

    internal LogItem(string txt, Exception e)
    {
      Text = txt;
      LoadException(e);
    }

    internal LogItem(string txt, string itxt, Exception e)
    {
      Text = txt;
      Illustratedtext = itxt;

      LoadException(e);
    }

    internal LogItem(string txt, string aIllustratedText, string aUnstrippedText, Exception e)
    {
        Text = txt;
        Illustratedtext = aIllustratedText;
        Unstrippedtext = aUnstrippedText;

        LoadException(e);
    }

    internal LogItem(string txt)
    {
      Text = txt;
    }

    public override string ToString()
    {
      // Unstripped text on its own does not lead to the long form.
      if (ExceptionMessage == null && Illustratedtext == null)
        return Text;

      StringBuilder sb = new StringBuilder();
      sb.AppendLine(Text);
      if(Illustratedtext != null)
      {
        sb.Append("text:");
        sb.AppendLine(Illustratedtext);
      }

      if (Unstrippedtext != null)
      {
        sb.Append("unstripped:");
        sb.AppendLine(Unstrippedtext);
      }

      // These lines are always written in the long form; AppendLine with a null string adds only a
      // line break.
      sb.AppendLine(ExceptionMessage);
      sb.AppendLine(ExceptionStackTrace);

      return sb.ToString();
    }
  }
}
