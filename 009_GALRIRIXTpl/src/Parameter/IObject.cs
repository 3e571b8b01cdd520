using System.Collections.Generic;

namespace GALRIRIX.Tpl.Parameter {
    /// <summary>
    /// A parameter with named fields.
    /// </summary>
    public interface IObject : IParameter, IDictionary<string, IParameter> {
    }
}
