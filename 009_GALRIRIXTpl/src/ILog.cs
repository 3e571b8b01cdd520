/*
 * An enumerable log that accepts items, each carrying a number and text.
 */
using System.Collections.Generic;


#region Logging

namespace GALRIRIX.Tpl {
    public interface ILog : IEnumerable<ILogItem> {
        void Add(ILogItem li);
    }

    public interface ILogItem {
        int Number { get; }
        string Text { get; }
    }

}


#endregion
