/*
 * Returns the print date as long-date text (format "D", current culture). Each instance reads
 * time_provider once, on its first call, and repeats that date on every later call, so all calls
 * through one result of stdFunctions.Create print the same date.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using GALRIRIX.Common;
using GALRIRIX.AMA.Common;
using Parameter = GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        public class PrintDate : ACallByValueFunction
        {
            private static readonly Type[] argument_types = new Type[] {};

            /// <summary>
            /// Static and shared by all instances; replacing it affects only instances that have
            /// not cached a time yet.
            /// </summary>
            public static ITimeProvider time_provider = new SimpleTimeProvider();

            private DateTime? print_time = null;

            public static PrintDate Create()
            {
                return new PrintDate();
            }

            public override IParameter Invoke(IDictionary<string, IParameter> arguments)
            {
                CheckArguments(arguments, argument_types, GetType().Name);

                if (!print_time.HasValue)
                {
                    print_time = time_provider.Now;
                }

                DateTime dt = print_time.Value;

                return new Parameter.Terminal(dt.ToString("D"));
            }
        }
    }
}
