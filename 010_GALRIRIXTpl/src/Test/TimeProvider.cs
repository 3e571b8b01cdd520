/*
 * Supplies a fake clock that starts at a fixed date and advances one second per read, so printed
 * dates repeat from run to run.
 */
using System;
using System.Xml.Serialization;
using GALRIRIX.Common;
using GALRIRIX.AMA.Common;

namespace GALRIRIX.Tpl.Test
{
  public class TimeProvider : ITimeProvider
  {
    public DateTime Now
    {
      get
      {
        // Post-increment: the first read returns the start date itself, the second adds one
        // second, and so on.
        return startDate.AddSeconds(count++);
      }
    }
    
    DateTime startDate = new DateTime(1976,2,3);
    public int count = 0;
  }
}
