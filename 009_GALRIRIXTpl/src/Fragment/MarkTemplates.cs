/*
 * Holds the three mark templates (single, start and final) that recognise marks in a template.
 * Each template is built from a pair of strings and kept both in its own field and in a fixed slot
 * of an array. A subclass fills them by calling the protected setters from its constructor.
 * MarkTemplates_v0 is a shared instance using the pairs ("#","#"), ("#","[") and ("]","#").
 */
namespace GALRIRIX.Tpl.Fragment
{
    public class MarkTemplates : IMarkTemplates
    {
        /// <summary>
        /// Slot 0 is Single, slot 1 is Start and slot 2 is Final; a slot stays null until its
        /// setter has run.
        /// </summary>
        private IMarkTemplate[] _Templates = new IMarkTemplate[3];
        private IMarkTemplate _Single;
        private IMarkTemplate _Start;
        private IMarkTemplate _Final;

        protected void Single(string s, string b)
        {
            _Templates[0] = _Single = new MarkTemplate(s, b);
        }

        protected void Start(string s, string b)
        {
            _Templates[1] = _Start = new MarkTemplate(s, b);
        }

        protected void Final(string s, string b)
        {
            _Templates[2] = _Final = new MarkTemplate(s, b);
        }

        IMarkTemplate[] IMarkTemplates.Templates
        {
            get { return _Templates; }
        }


        IMarkTemplate IMarkTemplates.Single
        {
            get { return _Single; }
        }

        IMarkTemplate IMarkTemplates.Start
        {
            get { return _Start; }
        }

        IMarkTemplate IMarkTemplates.Final
        {
            get { return _Final; }
        }
    }

    public class MarkTemplates_v0 : MarkTemplates
    {
        private MarkTemplates_v0()
        {
            Single("#", "#"); 
            Start("#", "[");
            Final("]", "#");
        }

        /// <summary>
        /// The constructor is private, so this field is the only MarkTemplates_v0 instance.
        /// </summary>
        public static readonly IMarkTemplates Instance = new MarkTemplates_v0();
    }
}
