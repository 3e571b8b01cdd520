/*
 * Factory the parser uses to turn spans of template text into fragments. Plain-text spans become
 * Original, and a mark becomes Mark or Parameterized depending on which closing template matched.
 */
namespace GALRIRIX.Tpl.Fragment {
	// GALRIRIX.Tpl.Fragment.Fabric

    class Fabric : IFabric {
	    internal static IFabric Instance = new Fabric(); 
        #region IFabric
            IOriginal IFabric.CreateOriginal(string tpl_text, int StartPosition, int FinalPosition) {
                return new Original(tpl_text, StartPosition, FinalPosition);
            }

            IMark IFabric.CreateMark(string tpl_text, int StartPosition, int FinalPosition, IMarkTemplate mtpl) {
                // Reference comparison with the v0 Final template; any other template, including
                // one from another template set, yields Parameterized.
                if (mtpl == MarkTemplates_v0.Instance.Final)
                    return new Mark(tpl_text, StartPosition, FinalPosition, mtpl);
                else
                    return new Parameterized(tpl_text, StartPosition, FinalPosition, mtpl);
            }
        #endregion
    }
}
