/*
 * Declares a step that maps a sequence of template fragments to another sequence of fragments.
 */
using System.Collections.Generic;

namespace GALRIRIX.Tpl.Fragment {
    public interface IParametrizator {

        IEnumerable<IFragment> Parametrize(IEnumerable<IFragment> fragments);

    }

}
