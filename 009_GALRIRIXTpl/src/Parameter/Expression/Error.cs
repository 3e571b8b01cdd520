/*
 * Expression standing in for text that failed to parse. It keeps the log item describing the
 * failure, evaluates to null and traces nothing.
 */
namespace GALRIRIX.Tpl.Parameter.Expression
{
    class Error: IError
    {
        object IExpression.Calculate(IContext cx)
        {
            return null;
        }

        #region IError Members

        public ILogItem LogItem { get; private set; }

        internal Error(ILogItem li)
        {
            LogItem = li;
        }

        #endregion

        void ITraceable.Trace(string line_tab, System.IO.TextWriter writer)
        {
        }
    }
}
