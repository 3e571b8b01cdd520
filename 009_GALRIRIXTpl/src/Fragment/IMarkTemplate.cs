/*
 * Describe delimiter pairs: each template gives opening and closing strings, and a set groups
 * named templates plus the full list.
 */
using System;

namespace GALRIRIX.Tpl.Fragment {
    public interface IMarkTemplate {
        string Start { get; }
        string Final { get; }
    }

    public interface IMarkTemplates {
        IMarkTemplate Single { get; }
        IMarkTemplate Start { get; }
        IMarkTemplate Final { get; }

        IMarkTemplate[] Templates { get; }
    }
}
