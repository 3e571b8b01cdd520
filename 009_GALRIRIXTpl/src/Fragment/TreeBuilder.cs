/*
 * Nests a flat sequence of fragments into a tree, using the start, final and single marks of the
 * v0 template set. A start mark pushes a new Marked group, and the fragments that follow go into
 * its inner collection; a final mark pops the group, records itself as the group's final mark, and
 * adds the group to its parent or yields it at top level. Results are yielded lazily, so all of
 * this runs only as the caller enumerates.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using log4net;


namespace GALRIRIX.Tpl.Fragment
{
  public class TreeBuilder : ITreeBuilder
  {
    private IMarkTemplates m_MarkTemplates;
    
    private TreeBuilder(IMarkTemplates mtemplates)
    {
      m_MarkTemplates = mtemplates;
    }

    public static ITreeBuilder Create_v0()
    {
      return new TreeBuilder(MarkTemplates_v0.Instance);
    }


    IEnumerable<IFragment> ITreeBuilder.BuildTree(IEnumerable<IFragment> fragments)
    {
      Stack<Marked> st = new Stack<Marked>();

      IFragments container = null;

      foreach (IFragment f in fragments)
      {
        Mark m = f as Mark;
        // Non-marks and single marks are leaves of the current group.
        if (m == null || m.MarkTemplate == m_MarkTemplates.Single)
        {
          // Добавляем его в текущую коллекцию.
          if (container == null)
            yield return f;
          else
            container.Add(f);
        }
        else if (m.MarkTemplate == m_MarkTemplates.Start)
        {
          Marked x = new Marked(m);
          st.Push(x);
          container = x.InternalFragments;
        }
        else if (m.MarkTemplate == m_MarkTemplates.Final)
        {
          // A final mark with no open group makes Pop throw, since Stack<T>.Pop throws on an empty
          // stack.
          Marked x = st.Pop();
          if (x != null)
          {
            x.FinalMark = m;
          
            container = st.Count == 0 ? null : st.Peek().InternalFragments;

            if (container == null)
              yield return x;
            else
              container.Add(x);
          }
        }

        // Pumps the UI message queue between fragments.
        Application.DoEvents();
      }

      // Groups still open at the end are closed without a final mark, innermost first, each added
      // to its parent.
      while (st.Count > 0)
      {
        Marked x = st.Pop();
        container = st.Count == 0 ? null : st.Peek().InternalFragments;

        if (container == null)
          yield return x;
        else
          container.Add(x);
      }


    }

  }
}
