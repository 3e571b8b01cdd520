/*
 * Turns parsed template expressions into text for display, and evaluates them against a context to
 * produce parameters. Stringifier renders an expression either through its own ToString or through
 * its Trace dump. Applicator walks the expression tree recursively. Navigation nodes read the
 * context, fields resolve their owner first and then look up the name, and functions are found by
 * name in the context and handed the applicator itself.
 */
using System;

namespace GALRIRIX.Tpl.Parameter.Expression
{
    public class Stringifier : IStringifier
    {
        public static readonly IStringifier Instance = new Stringifier();

        string IStringifier.ToSingleLine(IExpression expression)
        {
            return expression?.ToString();
        }

        string IStringifier.ToMultiLine(IExpression expression)
        {
            using (System.IO.StringWriter writer = new System.IO.StringWriter())
            {
                // A null expression yields an empty string here, whereas ToSingleLine returns null
                // for it.
                if (null != expression)
                {
                    expression.Trace("", writer);
                }
                return writer.ToString();
            }
        }
    }

    public class Applicator : IApplicator
    {

        public static readonly IApplicator Instance = new Applicator();

        /// <summary>
        /// Thrown when a field name is missing; its ToString appends every key of the searched
        /// object, one per line indented by six spaces.
        /// </summary>
        private class CanNotFindFieldException : Exception
        {
            private const string txtMessageTemplate = "Не могу найти поле \"{0}\"";

            private IObject m_Owner;

            internal CanNotFindFieldException(IObject owner, string FieldName)
                :base(string.Format(txtMessageTemplate, FieldName))
            {
                m_Owner = owner;
            }

            public override string ToString()
            {
                System.Text.StringBuilder sb = new System.Text.StringBuilder();
                sb.Append(this.GetType().FullName);
                sb.Append(":");
                sb.Append(this.Message);
                sb.AppendLine(", имеющиеся поля:");
                foreach (string key in m_Owner.Keys)
                {
                    sb.Append("      ");
                    sb.AppendLine(key);
                }
                return sb.ToString();
            }
        }

        private IParameter InternalApply(IContext cx, IField field)
        {
            // The owner is evaluated first, so a chain a.b.c resolves a, then b inside it, then c.
            // An owner that is not an object, including null, raises an exception before any
            // lookup.
            IParameter owner = InternalApply(cx, field.Owner);
            IObject parent = owner as IObject;
            if (null == parent)
            {
                throw new Exception("Ожидался объект");
            }


            if (!parent.TryGetValue(field.Name, out IParameter child))
            {
                throw new CanNotFindFieldException(parent, field.Name);
            }

            return child;
        }

        private IParameter InternalApply(IContext cx, IFunction function)
        {
            Tpl.IFunction f = cx.GetFunctionByName(function.Name);
            if (null == f)
            {
                throw new Exception(string.Format("Неизвестная функция {0}", function.Name));
            }

            // Arguments are passed still unevaluated, as the position-keyed dictionary built by
            // the parser; the function decides when to apply them through this applicator.
            return f.Invoke(this, cx, function.Arguments);
        }

        private IParameter InternalApply(IContext cx, IExpression expression)
        {
            if (null == expression)
            {
                return null;
            }

            if (expression is GetCurrentParameter)
            {
                return cx.Current;
            }
            if (expression is GetPreviousParameter)
            {
                // The ^ step reads the current parameter of the enclosing context one level up.
                return cx.Parent.Current;
            }
            if (expression is GetRootParameter)
            {
                return cx.Root;
            }
            if (expression is ITerminal terminal)
            {
                return new Parameter.Terminal(terminal.Value);
            }
            if (expression is IField field)
            {
                return InternalApply(cx, field);
            }
            if (expression is IFunction function)
            {
                return InternalApply(cx, function);
            }

            throw new Exception("Неизвестное выражение");
        }

        IParameter IApplicator.Apply(IContext cx, IExpression expression)
        {
            return InternalApply(cx, expression);
        }
    }
}
