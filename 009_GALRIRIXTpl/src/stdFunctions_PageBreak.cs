/*
 * Takes no arguments and returns a DirectText, rather than a Terminal, holding the literal \page.
 */
using System;
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
	public partial class stdFunctions
	{
		internal class PageBreak : ACallByValueFunction
		{
			private static readonly Type[] argument_types = new Type[]{};
			public static readonly IFunction Instance = new PageBreak();

			public override IParameter Invoke(IDictionary<string, IParameter> arguments)
			{
				// A null argument dictionary passes as zero arguments; any argument throws.
				CheckArguments(arguments, argument_types, "РазрывСтраницы");
				return new DirectText(@"\page");
			}
		}
	}
}
