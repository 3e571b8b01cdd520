/*
 * Defines the parameter model that templates are evaluated against: a string-keyed Object, a
 * list-based Collection, a Terminal wrapping one value, and DirectText. It also defines the
 * function lookup and contexts used during evaluation. RootContext holds the root parameter and
 * the functions. ChildContext chains to a parent, keeping the parent's Root and function lookup
 * while changing Current to one collection item. JsonParserStringifier converts in both directions
 * between JavaScriptSerializer's object graph and this model: arrays map to Collection,
 * dictionaries to Object, null to null, and anything else to Terminal.
 */
using System;
using System.Collections.Generic;
using System.Web.Script.Serialization;

namespace GALRIRIX.Tpl.Parameter
{
    public class Object : Dictionary<string, IParameter>, IObject
    {
        public Object()
            : base()
        {
        }

        /// <summary>
        /// Arguments are alternating key and value pairs. Keys are converted with ToString, and
        /// values that are not already parameters are wrapped in Terminal, so null becomes
        /// Terminal(null). For example, ("a", 1, "b", coll) maps "a" to Terminal(1) and "b" to
        /// coll. An odd count throws when reading args[i + 1], and a repeated key makes Add throw.
        /// </summary>
        public Object(params object[] args)
            : this()
        {
            for (int i = 0; i < args.Length; i += 2)
            {
                string s = args[i].ToString();
                IParameter p = args[i + 1] as IParameter;
                if (p == null)
                {
                    p = new Terminal(args[i + 1]);
                }
                Add(s, p);
            }
        }
    }

    public class Collection : List<IParameter>, ICollection
    {
        public Collection() : base()
        { }

        /// <summary>
        /// Each argument is kept if it is already a parameter and otherwise wrapped in Terminal, so
        /// null becomes Terminal(null).
        /// </summary>
        public Collection(params object[] args)
            : this()
        {
            foreach (var a in args)
            {
                var p = a as IParameter;
                if (p == null)
                {
                    p = new Terminal(a);
                }
                this.Add(p);
            }
        }
    }

    /// <summary>
    /// Holds any single value; the applicator writes it using Value.ToString().
    /// </summary>
    public class Terminal : ITerminal
    {
        public object Value { get; set; }

        public Terminal()
        {
        }

        public Terminal(object v)
        {
            Value = v;
        }
    }

    public class DirectText : IDirectText
    {
        public string Text { get; private set; }

        public DirectText()
        {
        }

        public DirectText(string txt)
        {
            Text = txt;
        }
    }

    /// <summary>
    /// Name lookup over two tables: a caller-supplied standard table, which may be null, and a
    /// defined table that is always created. The standard table is searched first, so a standard
    /// name shadows a defined one. If neither table has the name, the result is null.
    /// </summary>
    public class Functions : IApplicatorFunctions
    {
        private IDictionary<string, IFunction> m_StdFunctions;
        internal IDictionary<string, IFunction> m_DefinedFunctions;

        public IFunction GetFunctionByName(string name)
        {
            IFunction func;
            if (m_StdFunctions != null)
            {
                if (m_StdFunctions.TryGetValue(name, out func))
                {
                    return func;
                }
            }
            if (m_DefinedFunctions.TryGetValue(name, out func))
            {
                return func;
            }
            return null;
        }

        public Functions(IDictionary<string, IFunction> function)
        {
            // Stored by reference, so AddFunction adds into the caller's dictionary.
            m_StdFunctions = function;
            m_DefinedFunctions = new Dictionary<string, IFunction>();
        }

        public void AddFunction(string name, IFunction func)
        {
            // Adds to the standard set, or to the defined set when no standard set was given;
            // throws if that set already has the name.
            (m_StdFunctions ?? m_DefinedFunctions).Add(name, func);
        }
    }

    /// <summary>
    /// Top of the context chain: it has no parent or parent collection, and Current starts as the
    /// root parameter. With null functions, every lookup returns null.
    /// </summary>
    public class RootContext : IContext
    {
        private IFunctions func_context;

        public IContext Parent
        {
            get { return null; }
        }

        public ICollection ParentCollection
        {
            get { return null; }
        }

        public IParameter Root { get; private set; }
        public IParameter Current { get; private set; }

        public IFunction GetFunctionByName(string name)
        {
            if (func_context != null)
            {
                return func_context.GetFunctionByName(name);
            }
            return null;
        }

        public RootContext(IParameter root, IFunctions functions)
        {
            Root = root;
            Current = root;
            func_context = functions;
        }
    }

    /// <summary>
    /// Root and function lookups walk up through the parents to the root context; only Current and
    /// ParentCollection belong to this level.
    /// </summary>
    public class ChildContext : IContext
    {
        private IContext m_ParentContext;
        private GALRIRIX.Tpl.Parameter.ICollection m_ParentCollection;

        public IContext Parent
        {
            get { return m_ParentContext; }
        }

        public ICollection ParentCollection
        {
            get { return m_ParentCollection; }
        }

        public IParameter Root
        {
            get { return m_ParentContext.Root; }
        }

        public IParameter Current { get; private set; }

        public IFunction GetFunctionByName(string name)
        {
            return m_ParentContext.GetFunctionByName(name);
        }

        public ChildContext(IContext parent, GALRIRIX.Tpl.Parameter.ICollection parentCollection, IParameter cur)
        {
            m_ParentCollection = parentCollection;
            m_ParentContext = parent;
            Current = cur;
        }
    }

    /// <summary>
    /// Stateless shared instance; each call creates its own serializer.
    /// </summary>
    public class JsonParserStringifier : IParserStringifier
    {
        public static readonly IParserStringifier Instance =
            new JsonParserStringifier();

        IParameter IParserStringifier.Parse(string json_text)
        {
            JavaScriptSerializer ser = new JavaScriptSerializer();
            // DeserializeObject yields object[] for arrays and string-keyed dictionaries for
            // objects. For example, {"a":[1,2]} becomes an Object mapping "a" to a Collection of
            // two Terminals.
            return ParseJson(ser.DeserializeObject(json_text));
        }

        string IParserStringifier.Stringify(IParameter parameter)
        {
            JavaScriptSerializer ser = new JavaScriptSerializer();
            return ser.Serialize(BuildForJson(parameter));
        }

        private IParameter ParseJson(object o)
        {
            // A JSON null becomes a null parameter, so Objects and Collections can hold null
            // entries.
            if (o == null)
            {
                return null;
            }
            object[] array = o as object[];
            if (array != null)
            {
                return ParseJson(array);
            }
            IDictionary<string, object> dict = o as IDictionary<string, object>;
            if (dict != null)
            {
                return ParseJson(dict);
            }
            return new Terminal(o);
        }

        private IParameter ParseJson(IDictionary<string, object> dict)
        {
            Object aPar = new Object();
            foreach (var kv in dict)
            {
                aPar.Add(kv.Key, ParseJson(kv.Value));
            }
            return aPar;
        }

        private IParameter ParseJson(object[] array)
        {
            Collection cPar = new Collection();
            // Preallocated to the array length, since each element adds exactly one entry.
            cPar.Capacity = array.Length;
            foreach (object o in array)
            {
                cPar.Add(ParseJson(o));
            }
            return cPar;
        }

        /// <summary>
        /// Reverse of ParseJson, producing values JavaScriptSerializer can serialize. Terminals are
        /// checked first, then collections, then objects, and any other parameter kind throws.
        /// </summary>
        private object BuildForJson(IParameter parameter)
        {
            if (parameter == null)
            {
                return null;
            }
            var t = parameter as ITerminal;
            if (t != null)
            {
                // The raw value is handed to the serializer unchanged.
                return t.Value;
            }
            var collection = parameter as ICollection;
            if (collection != null)
            {
                return BuildForJson(collection);
            }
            var anObject = parameter as IObject;
            if (anObject != null)
            {
                return BuildForJson(anObject);
            }
            throw new Exception(string.Format("Unknown type {0}", parameter.GetType().FullName));
        }

        private object BuildForJson(IObject obj)
        {
            Dictionary<string, object> dict =
                new Dictionary<string, object>();
            foreach (var kv in obj)
            {
                dict.Add(kv.Key, BuildForJson(kv.Value));
            }
            return dict;
        }

        private object BuildForJson(ICollection collection)
        {
            // Sized from Count and filled in enumeration order.
            object[] array = new object[collection.Count];
            int i = 0;
            foreach (IParameter p in collection)
            {
                array[i] = BuildForJson(p);
                i++;
            }
            return array;
        }
    }
}
