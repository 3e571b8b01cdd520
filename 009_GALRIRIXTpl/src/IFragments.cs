using System.Collections.Generic;

namespace GALRIRIX.Tpl {
    /// <summary>
    /// An ordered list of fragments.
    /// </summary>
    public interface IFragments : IList<IFragment> {
    }
}
