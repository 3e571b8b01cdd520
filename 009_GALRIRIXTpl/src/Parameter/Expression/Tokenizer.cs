/*
 * Turns expression text into a lazy sequence of tokens: quoted strings, digit runs as numerals,
 * operators from a configurable list, and everything else as literals, with skip characters
 * separating tokens. TokenMembers holds the classification helpers, and Tokenizer walks the text
 * one character at a time. The token under construction and its length are shared state that the
 * Finish and Process helpers update by reference. A token is ready once its Text is set, and a
 * helper that finishes one may start the next token at the current character. Errors surface as
 * exceptions during enumeration, not when Tokenize is called.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;

namespace GALRIRIX.Tpl.Parameter.Expression {
	// GALRIRIX.Tpl.Parameter.Expression.Tokenizer

	public static class TokenMembers {
		#region to use in Applicator
		/// <summary>
		/// True only for an operator token whose text equals the given text exactly; a null token
		/// gives false.
		/// </summary>
		internal static bool IsOperator(this IToken token, string text) {
			return token != null && token is Token.IOperator && text == token.Text;
		}

		internal static bool IsLiteral(this IToken token) {
			return token != null && token is Token.ILiteral;
		}
		#endregion
		
		/// <summary>
		/// Writes one line: the token's full type name padded to 40 columns, then its text in
		/// straight quotes.
		/// </summary>
		public static void Trace(this IToken token, TextWriter writer) {
			writer.Write(token.GetType().FullName.PadRight(40));
			writer.Write(" \"");
			writer.Write(token.Text);
			writer.Write("\"");
			writer.WriteLine();
		}

		public static void Trace(this IEnumerable<IToken> tokens, TextWriter writer) {
			foreach (IToken token in tokens)
				token.Trace(writer);
		}

		/// <summary>
		/// True when any operator begins with the character; an empty operator string would make
		/// First throw.
		/// </summary>
		internal static bool StartWith(this IEnumerable<string> operators, char c) {
			return null != operators.FirstOrDefault(op => c == op.First());
		}

		/// <summary>
		/// Compares the first len characters of op with txt starting at pos; no bounds are checked,
		/// so callers must make sure both ranges exist.
		/// </summary>
		internal static bool StartWith(this string op, string txt, int pos, int len) {
			for (int i = 0; i < len; ++i)
				if (op[i] != txt[pos + i])
					return false;
			return true;
		}

		private static bool StartWith(this IEnumerable<string> operators, string txt, int pos, int len) {
			foreach (string op in operators)
				if (op.Length >= len && StartWith(op, txt, pos, len))
					return true;
			return false;
		}
		/// <summary>
		/// Curly quotes count as both openers and closers, so a string opened with any of the three
		/// quotes closes at any of them.
		/// </summary>
		internal static bool IsStringStartSymbol(char c) {
			return c == '\"' ||c == '“' || c == '”';
		}
		internal static bool IsStringFinishSymbol(char c) {
			return c == '\"' || c == '”'|| c == '“';
		}

		/// <summary>
		/// Order matters: quotes are tested before operators, so the default curly-quote operators
		/// start strings instead. If the first matching operator has one character, Text is set at
		/// once and Tokenize yields it in the same step; longer operators keep Text null and grow
		/// through ProcessNextOperatorCharReturnIfReady.
		/// </summary>
		internal static AToken CreateTokenByFirstChar(char c, IEnumerable<string> operators, int position) {
			if (IsStringStartSymbol(c))
				return new Token.String() {StartPosition = position};
			if (char.IsDigit(c))
				return new Token.Numeral() {StartPosition = position};
			string op = operators.FirstOrDefault(x => c == x.First());
			if (op == null)
				return new Token.Literal() {StartPosition = position};
			AToken token = new Token.Operator() {StartPosition = position};
			if (1 == op.Length)
				token.Text = op;
			return token;
		}

		/// <summary>
		/// Returns null for skip characters, which means no token is started.
		/// </summary>
		internal static AToken SafeCreateTokenByFirstChar(char c, IEnumerable<string> ops , IEnumerable<char> toSkip, int pos) {
			if (toSkip.Contains(c))
				return null;
			return CreateTokenByFirstChar(c, ops, pos);
		}
	};

	public class Tokenizer : ITokenizer {
		static readonly string[] stdOperators = new[] {".", ",", "(", ")", "“", "”"};
		static readonly char[] stdCharsToSkip = new[] {' ', '\r', '\n', '\t'};

		private IEnumerable<string> m_Operators;
		private IEnumerable<char> m_CharsToSkip;

		public Tokenizer(IEnumerable<string> operators, IEnumerable<char> chars_to_skip) {
			m_Operators = operators;
			m_CharsToSkip = chars_to_skip;
		}
		public Tokenizer(): this(stdOperators, stdCharsToSkip) { }

		/// <summary>
		/// Resets len to 1 because every new token starts with just the current character; the
		/// result may be null.
		/// </summary>
		private AToken TryStartToken(char c, ref int len, int pos) {
			len = 1;
			return TokenMembers.SafeCreateTokenByFirstChar(c, m_Operators, m_CharsToSkip, pos) ;
		}



		/// <summary>
		/// Extends an in-progress multi-character operator. The len characters before i must be a
		/// prefix of some operator. If that operator is longer, len grows to take in c without
		/// checking it, and the match is verified on the next character. When the prefix is a whole
		/// operator, it is finished and a new token starts at c. Throws when no operator matches
		/// and len is left unchanged.
		/// </summary>
		private IToken ProcessNextOperatorCharReturnIfReady(string expression_text, int i, char c, ref AToken token, ref int len) {
			IToken ret = null;
			int rl = len;
			foreach(string op in m_Operators) {
				if (op.Length >= len && op.StartWith(expression_text, i - len, len))
				{
					if (op.Length != len) {
						++len;
						break;
					}

					token.Text = expression_text.Substring(i - len, len);
					ret = FinishSimpleToken(expression_text, i, c, ref token, ref len);

					token = TryStartToken(c, ref len, i);
					break;
				}
			}
			if (len == rl)
				throw new Exception("can not find operator, started with");
			return ret;
		}

		/// <summary>
		/// The token covers the len characters before i, not including c; c starts the next token,
		/// or none if it is a skip character. Example: in 12) at i=2, Text becomes 12 and ) starts
		/// an operator.
		/// </summary>
		private IToken FinishSimpleToken(string expression_text, int i, char c, ref AToken token, ref int len) {
			token.Text = expression_text.Substring(i - len, len);
			IToken ret = token;

			token = TryStartToken(c, ref len, i);
			return ret;
		}

		/// <summary>
		/// Drops the opening quote, leaves out the closing one at i, and turns escaped quotes into
		/// plain ones. Example: "ab" closing at i=3 with len=3 gives Substring(1, 2) = ab. The
		/// closing quote does not start a new token.
		/// </summary>
		private IToken FinishStringToken(string expression_text, int i, char c, ref AToken token, ref int len) {
				token.Text = expression_text.Substring(i - len + 1, len - 1).Replace("\\\"", "\"");
				IToken ret = token;
				
				token = null;
				len = 1;
				return ret;
		}
		#region IExpression.TokenizerClass
			/// <summary>
			/// Explicit interface member, so it can only be called through an ITokenizer reference.
			/// Example: 1.5 yields Numeral 1, Operator ., then Numeral 5 from the end-of-text
			/// branch.
			/// </summary>
			IEnumerable<IToken> ITokenizer.Tokenize(string expression_text) {
				AToken token = null;
				int len = 1;
				for (int i = 0; i < expression_text.Length; ++i) {
					char c = expression_text[i];
					
					if (token == null)  
						token = TryStartToken(c, ref len, i);
					else {
						// если набираем число, а iSym выбьивается из числа
						if (token is Token.INumeral && !char.IsDigit(c)
						|| token is Token.ILiteral && (m_CharsToSkip.Contains(c) || m_Operators.StartWith(c))) {
						// не нужно идти через операторы, простая проверка чара имени(именохарактеров)
							yield return FinishSimpleToken(expression_text, i, c, ref token, ref len);
						}	
						else if (token is Token.IString
						 && TokenMembers.IsStringFinishSymbol(c)
						 && '\\' != expression_text[i-1]) {
							yield return FinishStringToken(expression_text, i, c, ref token, ref len); 
						}
								// разбор оператора
						else if (token is Token.IOperator) {
							// Null while the operator is still growing.
							IToken first_ready_token = ProcessNextOperatorCharReturnIfReady(expression_text, i, c, ref token, ref len);
							if (first_ready_token != null) {
								yield return first_ready_token;
							}
						}
						else // не оператор и не число, ... длину подъедем на еще один символ
							++len;
					}
					
					// Yields a token that was already complete when it started, such as a
					// single-character operator begun at c, so it is not held past this character.
					if (token != null && token.Text != null) {
						yield return token;
						token = null;
						len = 1;
					}

					// Pumps the Windows Forms message queue once per character, so UI handlers can
					// run in the middle of enumeration.
					System.Windows.Forms.Application.DoEvents();
				}
				// At the end of the text, a numeral or literal takes the last len characters,
				// while an unclosed string or unfinished multi-character operator throws. Nothing
				// is added if the text ended on a skip character or a closing quote.
				if (token != null && len != 0) {
					if (token is Token.INumeral || token is Token.ILiteral) {
						token.Text = expression_text.Substring(expression_text.Length - len, len);
							yield return token;
						token = null;
					}
					else
						throw new Exception(string.Format("Неожиданное завершение текста, недочитан {0}", token.GetType().Name));
				}
            }
        #endregion
	}

}
