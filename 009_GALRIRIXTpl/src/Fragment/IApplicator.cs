/*
 * Declares the step that writes parsed template fragments to a TextWriter, using a context.
 */
using System.Collections.Generic;

using System.IO;

using System.Dynamic;
using System.Windows.Forms;

using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl.Fragment {
    public interface IApplicator {
        void Apply(IEnumerable<IFragment> tpl_fragments, IContext cx, TextWriter writer);
    }
}
