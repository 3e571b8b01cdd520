/*
 * Formats a date: the second argument is parsed as a date and rendered with the first argument
 * used as the DateTime format string.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
	public partial class stdFunctions
	{
		internal class DateFormat : ACallByValueFunction
		{
            private static readonly Type[] argument_types = new Type[] 
            {
                typeof(Parameter.ITerminal),
                typeof(Parameter.ITerminal)
            };

			public static readonly IFunction Instance = new DateFormat();
			
			public override IParameter Invoke(IDictionary<string, IParameter> arguments)
			{
				IParameter[] pars = CheckArguments(arguments, argument_types, GetType().Name);
				Parameter.ITerminal par0 = (Parameter.ITerminal)pars[0];
				Parameter.ITerminal par1 = (Parameter.ITerminal)pars[1];

				// A null value becomes a null string, which TryParse rejects, so the error below
				// is raised.
				string dt_val = null == par1.Value ? null : par1.Value.ToString();
				string format = par0.Value.ToString();

                DateTime dt;
				// Parsing uses the current culture; for example, format "yyyy" applied to any
				// parseable date yields its four-digit year.
				if(!DateTime.TryParse(dt_val, out dt))
				{
					throw new Exception(String.Format("Не могу распознать строку \"{0}\" как дату", dt_val));
				}
				return new Parameter.Terminal(dt.ToString(format));
			}
		}
	}
}
