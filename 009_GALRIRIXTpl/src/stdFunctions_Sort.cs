/*
 * Sorts a collection by one or more key expressions. The first argument must evaluate to a
 * collection; each further argument is a key expression, evaluated for each element in a child
 * context whose current item is that element. OrderBy uses the nested Comparer both to build the
 * key arrays and to order them key by key, each key ascending as a string. The result is a new
 * collection.
 */
using System.Collections.Generic;
using System.Linq;

using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        internal class Sort : IFunction
        {
            public static readonly IFunction Instance = new Sort();

            IParameter IFunction.Invoke(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments)
            {
                Parameter.IExpression arg0 = arguments.First().Value;
                // The cast throws InvalidCastException when the first argument does not evaluate
                // to a collection.
                Parameter.ICollection col = (Parameter.ICollection)(applicator.Apply(cx, arg0));

                Parameter.Collection to_return = new Parameter.Collection();

                Comparer comparer = new Comparer(applicator, cx, arguments, col);

                // OrderBy is stable, so elements with equal keys keep their original order;
                // AddRange enumerates it, which is when the keys are computed.
                to_return.AddRange(col.OrderBy(p => comparer.GetKeys(p), comparer));

                return to_return;
            }

            /// <summary>
            /// Holds the evaluation state for key extraction together with the per-key comparers,
            /// so one object serves as both key selector and comparer.
            /// </summary>
            private class Comparer : IComparer<IParameter[]>
            {
                private IApplicator m_Applicator;
                private IContext m_Context;
                private Parameter.ICollection m_Collection;
                private Parameter.IExpression[] m_KeysExpressions;
                private IComparer<IParameter>[] m_Comparers;

                internal Comparer(IApplicator applicator, IContext cx, IDictionary<string, Parameter.IExpression> arguments, Parameter.ICollection collection)
                {
                    m_Applicator = applicator;
                    m_Context = cx;
                    m_Collection = collection;
                    // Keys are the arguments "1" through "N-1". With only the collection argument
                    // there are no keys, every comparison returns 0, and the order stays
                    // unchanged.
                    int acount = arguments.Count-1;
                    m_KeysExpressions = new Parameter.IExpression[acount];
                    m_Comparers = new IComparer<IParameter>[acount];
                    for (int i = 0; i < acount; ++i)
                    {
                        // Every key uses the ascending comparer.
                        m_Comparers[i] = ParameterAscComparer.Instance;
                        m_KeysExpressions[i] = arguments[(i+1).ToString()];
                    }
                }

                internal IParameter[] GetKeys(IParameter parameter)
                {
                    // Each element gets its own child context, so the key expressions see that
                    // element as current.
                    Parameter.ChildContext cx = new Parameter.ChildContext(m_Context, m_Collection, parameter);
                    IParameter[] result = new IParameter[m_KeysExpressions.Length];
                    for (int i = 0; i < m_KeysExpressions.Length; ++i)
                        result[i] = m_Applicator.Apply(cx, m_KeysExpressions[i]);
                    
                    return result;
                }


                /// <summary>
                /// Compares lexicographically: the first unequal key decides. For example,
                /// ("b","1") against ("b","2") ties on the first key and returns a negative value
                /// on the second.
                /// </summary>
                public int Compare(IParameter[] x, IParameter[] y)
                {
                    for (int i = 0; i < m_Comparers.Length; ++i)
                    {
                        int res = m_Comparers[i].Compare(x[i], y[i]);
                        if (0 != res)
                            return res;
                    }
                    return 0;
                }

                #region Subclasses
                private class ParameterAscComparer : IComparer<IParameter>
                {
                    internal static readonly IComparer<IParameter> Instance = new ParameterAscComparer();

                    /// <summary>
                    /// A non-terminal compares equal to anything. Terminals compare by
                    /// string.Compare on their ToString text, which is culture-sensitive and not
                    /// numeric, so "10" sorts before "9".
                    /// </summary>
                    internal static int sCompare(IParameter x, IParameter y)
                    {
                        GALRIRIX.Tpl.Parameter.ITerminal ter_x = x as GALRIRIX.Tpl.Parameter.ITerminal;
                        GALRIRIX.Tpl.Parameter.ITerminal ter_y = y as GALRIRIX.Tpl.Parameter.ITerminal;
                        if ((ter_x == null) || (ter_y == null))
                            return 0;
                        return string.Compare(ter_x.Value.ToString(), ter_y.Value.ToString());
                    }

                    public int Compare(IParameter x, IParameter y)
                    {
                        return sCompare(x, y);
                    }
                } 
                /// <summary>
                /// Negates the ascending result to reverse the order.
                /// </summary>
                private class ParameterDescComparer : IComparer<IParameter>
                {
                    internal static readonly IComparer<IParameter> Instance = new ParameterDescComparer();

                    public int Compare(IParameter x, IParameter y)
                    {
                        return -ParameterAscComparer.sCompare(x, y);
                    }
                }
                #endregion
            }
        }
    }
}
