/*
 * Builds the standard library of template functions and holds the helpers they share. Create fills
 * one name-to-function dictionary, wraps it in a Parameter.Functions object and then adds Define
 * bound to that object's m_DefinedFunctions, so templates can register names at run time. Most
 * functions are shared singleton instances, while PrintDate gets a fresh instance on each Create
 * call. The CheckArguments overloads check an argument dictionary keyed "0", "1", … against
 * expected types and throw Russian error messages that include a signature built by
 * BuildSignature.
 */
using System.Collections.Generic;
using Parameter = GALRIRIX.Tpl.Parameter;
using System;
using System.Text;
using GALRIRIX.Common;
using System.Printing;
using System.IO;
using Slepov.Russian;
using System.Linq;

namespace GALRIRIX.Tpl
{
    public partial class stdFunctions
    {
        public static IApplicatorFunctions Create()
        {
            // Names are added with Dictionary.Add, so registering one name twice throws
            // ArgumentException as soon as Create runs.
            IDictionary<string,IFunction> res = new Dictionary<string,IFunction>();
            Parameter.Functions res_Functions = new Parameter.Functions(res);

            FillStatelessFunctions(res);
            // Stateful functions are created anew here rather than shared, so two separate results
            // of Create do not share state such as a cached print time.
            FillStatefullFunctions(res);

            // Здесь Functions отдавать как зависимость, потому что функция Define должна менять ее состояние, то есть добавлять ей функции.
            //      Но это стандартная библиотека, потому что функции из нее используется до и после создания. 
            res.Add("Define", Define.Create(res_Functions.m_DefinedFunctions));

            return res_Functions;
        }

        private static void FillStatefullFunctions(IDictionary<string,IFunction> res)
        {
            res.Add("PrintDate", PrintDate.Create());
        }

        private static void FillStatelessFunctions(IDictionary<string,IFunction> res)
        {
            // Both names map to the same Safe instance and are therefore aliases.
            res.Add("ПустаяСтрокаЕслиОшибка", Safe.Instance);
            res.Add("Safe", Safe.Instance);
            res.Add("SafeCollection", SafeCollection.Instance);

            res.Add("DateFormat", DateFormat.Instance);
            res.Add("PrintIf", PrintIf.Instance);
            res.Add("ФорматФИО", FormatFIO.Instance);
            res.Add("ShortMonthes", ShortMonthes.Instance);

            res.Add("IfNotLast", IfNotLast.Instance);

            res.Add("РазрывСтраницы", PageBreak.Instance);
            res.Add("ПереносСтроки", LineBreak.Instance);
            res.Add("ИменительныйПадеж", ИменительныйПадеж.Instance);
            res.Add("РодительныйПадеж", РодительныйПадеж.Instance);
            res.Add("ДательныйПадеж", ДательныйПадеж.Instance);
            res.Add("ВинительныйПадеж", ВинительныйПадеж.Instance);
            res.Add("ТворительныйПадеж", ТворительныйПадеж.Instance);
            res.Add("ПредложныйПадеж", ПредложныйПадеж.Instance);
            res.Add("ПредложныйБезПредлога", ПредложныйБезПредлога.Instance);
            res.Add("InWords", InWords.Instance);
            // Comment is registered under the name Комментарий.
            res.Add("Комментарий", Comment.Instance); // Игнорирует аргумент и всегда возвращает пустую строку. Используется для написания комментариев в шаблоне.

            res.Add("If", If.Instance);
            res.Add("IfNot", IfNot.Instance);

            res.Add("Trim", Trim.Instance);
            res.Add("ReduceText", ReduceText.Instance);
            res.Add("Sort", Sort.Instance);

            res.Add("Fragment", Fragment.Instance);
        }

        /// <summary>
        /// Appends nothing for an empty array. Otherwise it lists type names in parentheses after a
        /// leading space, and a null entry prints as "любой": {ITerminal, null} appends "
        /// (ITerminal, любой)".
        /// </summary>
        internal static void BuildSignature(Type[] argument_types, StringBuilder sb)
        {
            if (0 != argument_types.Length)
            {
                int count = 0;
                foreach(Type t in argument_types)
				{
					sb.Append(0 == count ? " (" : ", ");
					sb.Append(null == t ? "любой" : t.Name);
					++count;
				}
                sb.Append(")");
            }
        }

		/// <summary>
		/// Only the count is compared here. The message gives the actual count first and the
		/// expected count second, with the word form chosen by numeral_arguments, e.g. "Функция
		/// Trim ожидает не 3 &lt;form&gt;, а 2 (ITerminal, ITerminal)".
		/// </summary>
		internal static void CheckArguments(int arguments_Count, Type[] argument_types, string FunctionName)
		{
			if (argument_types.Length != arguments_Count)
			{
				StringBuilder sb = new StringBuilder();
                sb.Append("Функция ").Append(FunctionName).Append(" ожидает не ");
                sb.Append(arguments_Count).Append(" ").Append(numeral_arguments.numeral(arguments_Count) );
				sb.Append(", а ").Append(argument_types.Length);
                BuildSignature(argument_types, sb);
                throw new Exception(sb.ToString());
			}
		}

		/// <summary>
		/// A null dictionary counts as zero arguments and returns null, which can only happen for
		/// an empty signature. Otherwise position i is read from key i.ToString(), a null type
		/// accepts any parameter, the zero-based index appears in the error, and the checked
		/// parameters come back as an array in position order.
		/// </summary>
		internal static IParameter[] CheckArguments(IDictionary<string, IParameter> arguments, Type[] argument_types, string FunctionName)
		{
			if(null == arguments)
			{
				CheckArguments(0, argument_types, FunctionName);
				return null;
			}
		
			CheckArguments(arguments.Count, argument_types, FunctionName);
			IParameter[] res = new IParameter[arguments.Count];
			for(int i = 0; i < argument_types.Length; ++i)
			{
				Type at = argument_types[i];
				IParameter a = arguments[i.ToString()];
				if (null != at && !at.IsAssignableFrom(a.GetType()))
				{
					StringBuilder sb = new StringBuilder();
					sb.Append(i).Append("-й aргумент функции \"").Append(FunctionName);
					sb.Append("\" должен быть не ").Append(a.GetType().Name);
					sb.Append(", а ").Append(at.Name).Append(". Полная сигнатура: ");
					BuildSignature(argument_types, sb);
					throw new Exception(sb.ToString());
				}
				res[i] = a;
			}

			return res;
		}

        /// <summary>
        /// Within stdFunctions this nested type hides System.AggregateException, so an unqualified
        /// AggregateException here means this class.
        /// </summary>
        public class AggregateException : Exception
        {
            public List<Exception> Exceptions;
            public AggregateException(string message, List<Exception> exceptions) : base(message) 
            {
                Exceptions = exceptions;
            }
        }

        /// <summary>
        /// Tries each signature in array order and returns the first that passes, so when
        /// signatures overlap their order decides the result. If every signature fails, all the
        /// failures are collected; for an empty signature array the thrown exception carries a null
        /// Exceptions list.
        /// </summary>
        internal static IParameter[] CheckArguments(IDictionary<string, IParameter> arguments, Type[][] argument_types, string FunctionName)
        {
            List<Exception> exceptions = null;

            foreach (Type[] x_argument_types in argument_types)
            {
                try
                {
                    return CheckArguments(arguments, x_argument_types, FunctionName);
                }
                catch (Exception e)
                {
                    if (null == exceptions)
                        exceptions = new List<Exception>();
                    exceptions.Add(e);
                }
            }
            throw new AggregateException(String.Format("Не могу сопоставить вызов функции \"{0}\" ни с одним вариантом аргументов", FunctionName), exceptions);
        }

		internal static IParameter CreateEmptyParameter()
		{
			return new Parameter.Terminal(String.Empty);
		}
		internal static IParameter CreateEmptyCollectionParameter()
		{
			return new Parameter.Collection();
		}

		/// <summary>
		/// Created on first read and reused for every later read.
		/// </summary>
		internal static Slepov.Russian.Morpher.Склонятель Склонятель
		{
			get
			{
				if (null == _Склонятель)
				{
					_Склонятель = new Slepov.Russian.Morpher.Склонятель();
				}
				return _Склонятель;
			}
		}
		/// <summary>
		/// Holds three word forms of "аргумент" so the count message can agree with the number.
		/// </summary>
		private static Russian_numeral numeral_arguments = new Russian_numeral("аргумент", "аргумента", "аргументов");
		private static Slepov.Russian.Morpher.Склонятель _Склонятель = null;
    }
}
