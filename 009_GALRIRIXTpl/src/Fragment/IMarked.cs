/*
 * A fragment enclosed by start and final marks, holding its nested fragments.
 */
namespace GALRIRIX.Tpl.Fragment {
    public interface IMarked : IFragment {
        IMark StartMark { get; }
        IMark FinalMark { get; }
        IFragments InternalFragments { get; }
    }
}
