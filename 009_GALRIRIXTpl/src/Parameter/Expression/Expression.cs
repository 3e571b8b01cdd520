/*
 * Parses a token stream into an expression tree using small state objects, one per grammar
 * position. Each processor either builds its result itself or delegates the following tokens to a
 * single nested processor, whose finished result comes back through OnFinishInternalNonTerminal.
 * ProcessToken returns true when the token was consumed and false when the processor ended before
 * it, so the enclosing level can reinterpret that token. A null token marks the end of input.
 * Parser drives the top-level Expression processor and rejects any token left over at the top.
 */
using System;
using System.IO;
using System.Collections.Generic;


namespace GALRIRIX.Tpl.Parameter.Expression
{
    abstract class ATokenProcessor : ITokenProcessor
    {
        private const string txtShift = "  ";
        private IExpression _ParsedExpression = null;

        internal IExpression ParsedExpression { get { return _ParsedExpression; } }

        internal bool Finished { get { return !(null == ParsedExpression); } }

        private ATokenProcessor _InternalNonTerminalProcessor = null;

        /// <summary>
        /// Writes a diagnostic dump of the processor, followed, indented, by its parsed result and
        /// the nested processor chain still in progress.
        /// </summary>
        public void Trace(string prefix, TextWriter writer)
        {
            writer.Write(prefix); writer.Write(GetType().Name);
            writer.WriteLine();
            if (Finished)
            {
                writer.Write(prefix); writer.Write(txtShift); writer.WriteLine("ParsedExpression:");
                ParsedExpression.Trace(prefix + "    ", writer);
            }

            if (null != _InternalNonTerminalProcessor)
            {
                _InternalNonTerminalProcessor.Trace(prefix + "    ", writer);
            }
        }

        protected abstract bool InternalProcessToken(IToken token, ref IExpression parsed);

        /// <summary>
        /// Default hand-off: adopt the nested result as this processor's own, and report the
        /// leftover token as consumed only when it is the end-of-input null, so a real token is
        /// passed on to the enclosing level.
        /// </summary>
        protected virtual bool OnFinishInternalNonTerminal(IExpression internal_parsed, ref IExpression parsed, IToken token)
        {
            parsed = internal_parsed;
            return (null == token);
        }

        protected void ProcessInternalNonTerminal(ATokenProcessor processor)
        {
            _InternalNonTerminalProcessor = processor;
        }

        /// <summary>
        /// Starts a nested processor and feeds it the current token at once, for cases where that
        /// token already belongs to the nested construct.
        /// </summary>
        protected void ProcessInternalNonTerminal(ATokenProcessor processor, IToken token)
        {
            _InternalNonTerminalProcessor = processor;
            IExpression internal_parsed = null;
            ProcessTokenToInternalNonTerminal(token, ref internal_parsed);
        }

        /// <summary>
        /// If the nested processor consumed the token and finished, the hand-off gets a null token
        /// and its return value is ignored, so the token stays consumed. If it finished without
        /// consuming the token, the hand-off decides whether the token is consumed here.
        /// </summary>
        private bool ProcessTokenToInternalNonTerminal(IToken token, ref IExpression parsed)
        {
            bool res = _InternalNonTerminalProcessor.ProcessToken(token);
            IExpression internal_parsed = _InternalNonTerminalProcessor.ParsedExpression;
            if (null != internal_parsed)
            {
                _InternalNonTerminalProcessor = null;
                if (res)
                {
                    OnFinishInternalNonTerminal(internal_parsed, ref parsed, null);
                }
                else
                {
                    res = OnFinishInternalNonTerminal(internal_parsed, ref parsed, token);
                }

            }
            return res;
        }

        public bool ProcessToken(IToken token)
        {
            // Any token after completion is an error; {2} in the message is filled with this
            // processor's type name.
            if (Finished)
            {
                throw new TokenProcessor.Exception(
                    "Неожиданный {0} \"{1}\" по окончанию чтения {2}", token,
                    GetType().Name);
            }

            if (null == _InternalNonTerminalProcessor)
            {
                return InternalProcessToken(token, ref _ParsedExpression);
            }

            return ProcessTokenToInternalNonTerminal(token, ref _ParsedExpression);

        }  

        /// <summary>
        /// The processor's type name goes in at index 2, so {0} and {1} in the template still refer
        /// to the token type and text.
        /// </summary>
        protected Exception CreateException(string tpl, IToken token)
        {
            return new TokenProcessor.Exception(
            "При чтении {2}: " + tpl, token,
            GetType().Name);
        }

        /// <summary>
        /// Sends the end-of-input null token once, so that processors still waiting for a possible
        /// '.' or '(' can close; if the tree is still incomplete after that, it throws.
        /// </summary>
        public IExpression GetParsedResult()
        {
            if (!Finished)
            {
                ProcessToken(null);
                if (!Finished)
                {
                    throw new TokenProcessor.Exception("Неожиданное завершение выражения");
                }
            }
            return ParsedExpression;
        }

    }

    namespace TokenProcessor
    {
        public class Fabric
        {
            public static ITokenProcessor Create()
            {
                return new Expression();
            }
        }

        public class Exception : System.Exception
        {
            public IToken Token { get; private set; }

            /// <summary>
            /// Builds format arguments with the token type name at 0, its text at 1 and any extra
            /// arguments from 2. For a null token, slot 0 holds a word for the end and slot 1 stays
            /// null, which string.Format renders as empty.
            /// </summary>
            private static object[] PrepareParams(IToken token, object[] args)
            {
                object[] ret;
                if (null == args)
                {
                    ret = new object[2];
                }
                else
                {
                    ret = new object[args.Length + 2];
                    for (int i = 0; i < args.Length; i++)
                    {
                        ret[i + 2] = args[i];
                    }
                }

                if (null == token)
                {
                    ret[0] = "конец";
                }
                else
                {
                    ret[0] = token.GetType().Name;
                    ret[1] = token.Text;
                }

                return ret;
            }

            public Exception(string message_tpl, IToken token)
                : base(string.Format(message_tpl, PrepareParams(token, null)))
            {
                Token = token;
            }

            public Exception(string message_tpl, IToken token, params object[] args)
                : base(string.Format(message_tpl, PrepareParams(token, args)))
            {
                Token = token;
            }

            public Exception(string message) : base(message) { }
        }

        class Expression : ATokenProcessor
        {

            protected override bool InternalProcessToken(IToken token, ref IExpression parsed)
            {
                // Numerals and strings finish the expression at once; int.Parse throws for values
                // outside the Int32 range.
                if (token is Token.INumeral)
                {
                    parsed = new Terminal.Integer() { Value = int.Parse(token.Text) };
                }
                else if (token is Token.IString)
                {
                    parsed = new Terminal.String() { Value = token.Text };
                }
                else if (token is Token.ILiteral)
                {
                    // A literal can still become a field chain or a function call, so the decision
                    // waits for the next token.
                    ProcessInternalNonTerminal(new After_start_literal() { Literal_text = token.Text });
                }
                else if (TokenMembers.IsOperator(token, "."))
                {
                    ProcessInternalNonTerminal(new Root_field_after_dot());
                }
                else
                {
                    throw CreateException("неожиданный {0} \"{1}\"", token);
                }
                return true;
            }
        }

        /// <summary>
        /// Decides what a leading literal means from the token after it. A '.' continues a field
        /// path, and a '(' opens a function call named by the literal. Anything else ends the
        /// expression as a single field and leaves that token unconsumed.
        /// </summary>
        class After_start_literal : ATokenProcessor
        {
            internal string Literal_text;

            protected override bool InternalProcessToken(IToken token, ref IExpression parsed)
            {
                if (TokenMembers.IsOperator(token, "."))
                {
                    ProcessInternalNonTerminal(new Field_after_dot(CreateFieldExpression()));
                    return true;
                }
                else if (TokenMembers.IsOperator(token, "("))
                {
                    ProcessInternalNonTerminal(new Function_arguments(Literal_text));
                    return true;
                }

                parsed = CreateFieldExpression();
                return false;
            }

            private IExpression CreateFieldExpression()
            {
                // The literal ^ stands for the previous parameter itself rather than a field named
                // ^, so ^.x becomes field x of the previous parameter.
                if (!("^" == Literal_text))
                {
                    return new Field(new GetCurrentParameter(), Literal_text);
                }
                else
                {
                    return new GetPreviousParameter();
                }
            }
        }

        /// <summary>
        /// Expects the field name after a '.' and makes the expression built so far that field's
        /// owner; a.b.c nests as Field(Field(Field(current, a), b), c).
        /// </summary>
        class Field_after_dot : ATokenProcessor
        {
            internal IExpression Expression;

            protected override bool InternalProcessToken(IToken token, ref IExpression parsed)
            {
                if (null == token || !TokenMembers.IsLiteral(token))
                {
                    throw CreateException("Ожидалось имя поля, а вместо него: {0} \"{1}\"", token);
                }

                ProcessInternalNonTerminal(new After_field(this.Expression,token.Text));
                return true;
            }

            internal Field_after_dot(IExpression expression)
            {
                Expression = expression;
            }
            

        }

        class Root_field_after_dot : Field_after_dot
        {
            /// <summary>
            /// Unlike its base, this accepts a non-literal after the leading '.': the expression is
            /// then just the root parameter, and the token is handed back.
            /// </summary>
            protected override bool InternalProcessToken(IToken token, ref IExpression parsed)
            {
                if (TokenMembers.IsLiteral(token))
                {
                    return base.InternalProcessToken(token, ref parsed);
                }
                else
                {
                    parsed = Expression;
                    return false;
                }

            }

            internal Root_field_after_dot()
                : base(new GetRootParameter())
            {
            }

        }
    

        class After_field : ATokenProcessor
        {
            Field Field;

            protected override bool InternalProcessToken(IToken token, ref IExpression parsed)
            {
                if (!TokenMembers.IsOperator(token, "."))
                {
                    parsed = Field;
                    return false;
                }

                ProcessInternalNonTerminal(new Field_after_dot(Field));
                return true;
            }

            internal After_field(IExpression owner, string Name)
            {
                Field = new Field(owner, Name);
            }

        }

        /// <summary>
        /// Collects call arguments between '(' and ')'. Each argument is parsed by a fresh
        /// Expression wrapped in Closed_non_terminal and ends at a ',' or ')'.
        /// </summary>
        class Function_arguments : ATokenProcessor
        {
            private Function func;

            protected override bool InternalProcessToken(IToken token, ref IExpression parsed)
            {

                // A ')' with no argument in progress closes the call; right after '(' this yields
                // a function whose Arguments stays null.
                if (TokenMembers.IsOperator(token, ")"))
                {
                    parsed = func;
                    return true;
                }

                ProcessInternalNonTerminal(new Closed_non_terminal(new Expression()), token);
                return true;

            }

            /// <summary>
            /// Receives the separator that ended an argument. A ')' completes the call, a ','
            /// leaves it open for the next argument, and any other token raises an exception;
            /// otherwise the separator is reported as consumed.
            /// </summary>
            protected override bool OnFinishInternalNonTerminal(IExpression internal_parsed, ref IExpression parsed, IToken token)
            {
                
                AddArgument(internal_parsed);

                if (TokenMembers.IsOperator(token, ")"))
                {
                    parsed = func;
                }
                else if (!TokenMembers.IsOperator(token, ","))
                {
                    throw CreateException("неожиданный {0} \"{1}\"", token);
                }
                return true;
            }

            private void AddArgument(IExpression arg)
            {
                if (null == func.Arguments)
                {
                    func.Arguments = new System.Collections.Generic.Dictionary<string, IExpression>();
                }

                // Arguments are keyed by position as strings, so f(1, x) yields "0" for 1 and "1"
                // for x.
                string arg_key = func.Arguments.Count.ToString();
                func.Arguments.Add(arg_key, arg);
            }

            internal Function_arguments(string fname)
            {
                func = new Function()
                {
                    Name = fname
                };
            }
        }

        /// <summary>
        /// Wraps a processor that finishes as soon as it consumes a numeral or string. Checking
        /// Finished first turns the next token, such as ',' or ')', into an end instead of the
        /// exception ProcessToken raises on a finished processor. Whenever this wrapper finishes,
        /// that token is returned unconsumed.
        /// </summary>
        class Closed_non_terminal : ATokenProcessor
        {
            ATokenProcessor Uncloseable_non_terminal;

            protected override bool InternalProcessToken(IToken token, ref IExpression parsed)
            {
                if (Uncloseable_non_terminal.Finished)
                {
                    parsed = Uncloseable_non_terminal.ParsedExpression;
                    return false;
                }

                if (Uncloseable_non_terminal.ProcessToken(token))
                {
                    return true;
                }

                parsed = Uncloseable_non_terminal.ParsedExpression;
                return false;
            }

            internal Closed_non_terminal(ATokenProcessor u)
            {
                Uncloseable_non_terminal = u;
            }
        }

    }

    public class Parser : IParser
    {
        public IExpression Parse(IEnumerable<IToken> tokens)
        {
            TokenProcessor.Expression expr = new TokenProcessor.Expression();
            foreach (IToken t in tokens)
            {
                // A false result means the expression ended before this token, as with the b in "a
                // b"; a token arriving after a finished processor instead makes ProcessToken
                // throw.
                if (!expr.ProcessToken(t))
                {
                    throw new TokenProcessor.Exception(
                        "Неожиданный {0} \"{1}\" по окончанию чтения {2}", t,
                        expr.GetType().Name);
                }
            }
            return expr.GetParsedResult();
        }
    }
}
