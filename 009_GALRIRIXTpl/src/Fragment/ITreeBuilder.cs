/*
 * Declares a step that takes a sequence of fragments and returns another sequence of fragments.
 */
using System.Collections.Generic;

namespace GALRIRIX.Tpl.Fragment {
    public interface ITreeBuilder {

        IEnumerable<IFragment> BuildTree(IEnumerable<IFragment> fragments);

    }

}
