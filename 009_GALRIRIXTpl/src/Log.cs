/*
 * A list of LogItem that also serves as ILog. Items added through ILog get a number equal to the
 * count after adding, so the first item gets 1. ToString prints one prefixed, numbered line per
 * item.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace GALRIRIX.Tpl
{

  public class Log : List<LogItem>, ILog
  {
    IEnumerator<ILogItem> 
      System.Collections.Generic.IEnumerable<ILogItem>.GetEnumerator()
    {
      return this.OfType<ILogItem>().GetEnumerator();
    }



    void ILog.Add(ILogItem li)
    {
      // Anything other than a LogItem makes the cast throw InvalidCastException.
      Add((LogItem)li);
      ((LogItem)li).Number = this.Count;
    }

    public override string ToString()
    {
      StringBuilder sb = new StringBuilder();
      for (int i = 0; i < Count; i++)
      {
        sb.Append("Ошибка");
        // The number comes from the position, not from Number, and is padded to three characters,
        // so 7 becomes "7  ".
        sb.Append((i + 1).ToString().PadRight(3, ' '));
        sb.Append(": ");
        sb.Append(this[i].ToString());
        sb.AppendLine();
      }
      return sb.ToString();
    }
  }


}
