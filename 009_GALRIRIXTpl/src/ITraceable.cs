/*
 * Contract for writing an object's trace to a TextWriter.
 */
using GALRIRIX.Tpl.Fragment;

using GALRIRIX.Tpl.Parameter.Expression;

using System.IO;
using System.Windows.Forms;

namespace GALRIRIX.Tpl {
    public interface ITraceable {
        void Trace(string line_tab, TextWriter writer);
    }
 
}
