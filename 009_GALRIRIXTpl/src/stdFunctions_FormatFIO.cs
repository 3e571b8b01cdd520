/*
 * Formats a three-word name string from a pattern. Each pattern letter Ф, И or О is replaced by
 * the whole first, second or third word, and its lowercase form by that word's first character;
 * any other character is copied as is.
 */
using System;
using System.Text;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
	public partial class stdFunctions
	{
		internal class FormatFIO : ACallByValueFunction
		{
			private static readonly Type[] argument_types = new Type[] 
			{
				typeof(Parameter.ITerminal),
				typeof(Parameter.ITerminal)
			};

			public static readonly IFunction Instance = new FormatFIO();
			
			public override IParameter Invoke(IDictionary<string, IParameter> arguments)
			{
				IParameter[] pars = CheckArguments(arguments, argument_types, "ФорматФИО");
				Parameter.ITerminal par0 = (Parameter.ITerminal)pars[0];
				Parameter.ITerminal par1 = (Parameter.ITerminal)pars[1];

				string format = par0.Value.ToString();
				string fio = par1.Value.ToString();

				return new Parameter.Terminal(Format(format, fio));
			}

			private string Format(string format, string fio)
			{
				StringBuilder sb = new StringBuilder();
				// Splitting with a null separator splits on whitespace and drops empty entries, so
				// repeated spaces do not create extra words.
				string[] words = fio.Split((string[])null, StringSplitOptions.RemoveEmptyEntries);

				// Any word count other than three returns the input unchanged, ignoring the
				// pattern.
				if (words.Length != 3)
				{
					return fio;
				}

				// Example: the pattern "Ф и.о." applied to the words A B C yields "A B.C.".
				foreach(char c in format)
				{
					switch(c)
					{
                        case 'Ф': sb.Append(words[0]); break;
                        case 'ф': sb.Append(words[0][0]); break;
                        case 'И': sb.Append(words[1]); break;
                        case 'и': sb.Append(words[1][0]); break;
                        case 'О': sb.Append(words[2]); break;
                        case 'о': sb.Append(words[2][0]); break;

						default: sb.Append(c); break;
					}
				}
				return sb.ToString();
			}
		}
	}
}
