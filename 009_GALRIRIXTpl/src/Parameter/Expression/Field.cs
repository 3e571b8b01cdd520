/*
 * Expression naming a field read from an owner expression; the one-argument constructor uses the
 * current parameter as owner. Trace prints the name and then the owner one level deeper, so the
 * a.b chain prints b, then a, then the current-parameter node.
 */
namespace GALRIRIX.Tpl.Parameter.Expression
{
    class Field : BaseExpresion, IField
    {
        #region IField Members

        public string Name { get; set; }

        public IExpression Owner { get; set; }

        #endregion

        public Field(IExpression o, string name)
        {
            Owner = o;
            Name = name;
        }

        public Field(string name) : this(new GetCurrentParameter(), name)
        {
        }

        void ITraceable.Trace(string line_tab, System.IO.TextWriter writer)
        {
            writer.Write(line_tab);
            writer.Write(GetType().FullName);
            writer.Write(" ");
            writer.Write(Name);
            writer.WriteLine();
            Owner.Trace(line_tab + "  ", writer);
        }
    }
}
