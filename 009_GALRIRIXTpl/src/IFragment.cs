/*
 * A traceable piece of template text identified by start and final positions.
 */
namespace GALRIRIX.Tpl {
    public interface IFragment : ITraceable {
        int StartPosition {
            get;
        }
        int FinalPosition {
            get;
        }
    }
}
