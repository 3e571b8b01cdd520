/*
 * Runs a whole template pass and keeps a record of it. The template text and JSON parameters are
 * read, and the JSON becomes an IParameter tree. The template text is cut into fragments,
 * parametrized, built into a tree and applied, and the resulting RTF is written to a temporary or
 * given file. Applicator derives from ApplicationResult, so the timings, the Log and the user
 * notes travel with it, and SaveReport packs them with the input and output texts into one package
 * file. InitFragmentStack gives the parametrizer and the fragment applicator the same Log, so the
 * messages they record reach the report.
 */
using System;
using System.Linq;
using System.Text;
using System.IO;
using System.Xml.Serialization;
using System.IO.Packaging;
using GALRIRIX.Tpl.Fragment;
using System.Diagnostics;
using System.Windows.Forms;
using GALRIRIX.Tpl.Parameter;

namespace GALRIRIX.Tpl
{
    /// <summary>
    /// A plain result record that SaveReport serializes into report.xml; copying it is shallow, so
    /// a copy and its source share one Log instance.
    /// </summary>
    [Serializable]
    public class ApplicationResult
    {
        public DateTime Started { get; set; }
        public DateTime Finished { get; set; }
        public Log Log { get; set; }
        public string UserNotes { get; set; }

        public ApplicationResult()
        {
        }

        /// <summary>
        /// Copy constructor; SaveReport uses it to get an object of exactly this type, because an
        /// XmlSerializer built for ApplicationResult rejects an instance of a derived type such as
        /// Applicator.
        /// </summary>
        public ApplicationResult(ApplicationResult ar)
        {
            CopyFromTo(ar, this);
        }

        public void CopyFromTo(ApplicationResult from, ApplicationResult to)
        {
            to.Started = from.Started;
            to.Finished = from.Finished;
            to.Log = from.Log;
            to.UserNotes = from.UserNotes;
        }
    }

    public class Applicator : ApplicationResult
    {
        /// <summary>
        /// Bit flags combined into the int passed to SaveReport; for example 0x09 asks for the
        /// parameters and the log, and 0x0F asks for everything.
        /// </summary>
        public enum ReportOptions
        {
            IncludeParameters = 0x01,
            IncludeTemplate = 0x02,
            IncludeDocument = 0x04,
            IncludeLog = 0x08
        }

        public IParserStringifier ParameterParserStringifier = JsonParserStringifier.Instance;
        public GALRIRIX.Tpl.Fragment.IParser parser;
        public GALRIRIX.Tpl.Fragment.IParametrizator pparser;
        public GALRIRIX.Tpl.Fragment.ITreeBuilder tree_builder;
        public GALRIRIX.Tpl.Fragment.IApplicator applicator;

        public IApplicatorFunctions Functions = stdFunctions.Create();
        /// <summary>
        /// InitFragmentStack reads these defaults; field initializers run before the constructor
        /// body, so the constructor's call sees them, but replacing TemplateWriter or TextStripper
        /// later takes effect only after InitFragmentStack is called again.
        /// </summary>
        public IWriterToTemplate TemplateWriter = WriterToTemplateRtf.Instance;
        public ITextStripper TextStripper = RtfTextStripper.Instance;

        public string txtJsonParameters { get; set; }
        public string txtTemplate { get; set; }
        public string ResultFilePath { get; set; }
        public string txtResult { get; set; }

        /// <summary>
        /// Creates a fresh Log and rebuilds all four stages; calling it again discards earlier log
        /// entries and any stage components assigned by hand. A null errorTextResolver leaves the
        /// fragment applicator with its default error text.
        /// </summary>
        public void InitFragmentStack(ErrorTextResolver errorTextResolver = null)
        {
            this.Log = new GALRIRIX.Tpl.Log();
            parser = GALRIRIX.Tpl.Fragment.Parser.Create_v0();
            pparser = GALRIRIX.Tpl.Fragment.Parametrizator.Create_v0(Log, TextStripper);
            tree_builder = GALRIRIX.Tpl.Fragment.TreeBuilder.Create_v0();
            applicator = GALRIRIX.Tpl.Fragment.Applicator.Create_v0(Log, TemplateWriter, errorTextResolver);
        }

        public Applicator()
        {
            // Started is stamped at construction, not when Apply runs, so the span up to Finished
            // includes any time spent before Apply.
            Started = DateTime.Now;
            InitFragmentStack();
        }

        /// <summary>
        /// Builds a path in the temp folder that does not exist yet: first
        /// prefix_yyyyMMdd_hhmmss.rtf, then prefix_yyyyMMdd_hhmmss(1).rtf, (2) and so on. The plain
        /// name and (1) through (99) are checked, and building the hundredth suffix throws. The
        /// file itself is not created here.
        /// </summary>
        public static string PrepareTemporaryRtfFile(string prefix, DateTime curTime)
        {
            string temp_path = Path.GetTempPath();
            string template_file_name = string.Format("{0}_{1}", prefix, curTime.ToString("yyyyMMdd_hhmmss"));
            string file_name;
            string file_path;
            int at = 0;
            do
            {
                if (at > 0)
                {
                    file_name = string.Format("{0}({1}).rtf", template_file_name, at);
                }
                else
                {
                    file_name = string.Format("{0}.rtf", template_file_name);
                }
                file_path = Path.Combine(temp_path, file_name);
                at++;
                if (100 < at)
                {
                    throw new Exception("can not create temporary rtf file!");
                }
            } while (File.Exists(file_path));
            return file_path;
        }

        public string PrepareTemporaryRtfFile(string prefix)
        {
            return PrepareTemporaryRtfFile(prefix, DateTime.Now);
        }

        /// <summary>
        /// Runs the action and turns any exception into an entry in Log instead of letting it
        /// propagate, so the caller learns of the failure only through the log.
        /// </summary>
        public void DoSafe(Action a)
        {
            try
            {
                a();
            }
            catch (Exception ex)
            {
                ((ILog)Log).Add(new LogItem("В процессе применения шаблона документа возникла ошибка", ex));
            }
        }

        /// <summary>
        /// Writes to a fresh temporary RTF whose prefix is the template file name without
        /// extension; for example, a template "invoice.rtf" gives the prefix "invoice".
        /// </summary>
        public void Apply(string tpl_file_path, string json_data_file_path)
        {
            string result_file_path = PrepareTemporaryRtfFile(Path.GetFileNameWithoutExtension(tpl_file_path));
            Apply(tpl_file_path, json_data_file_path, result_file_path);
        }

        /// <summary>
        /// Opens with FileShare.ReadWrite so a template still open for writing elsewhere can be
        /// read; Application.DoEvents lets pending Windows Forms messages run before the file is
        /// read to the end.
        /// </summary>
        public static string ReadAllText(string path)
        {
            using (var fs = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            {
                using (var sr = new StreamReader(fs))
                {
                    Application.DoEvents();
                    return sr.ReadToEnd();
                }
            }
        }

        /// <summary>
        /// The template goes through ReadAllText and the JSON through File.ReadAllText; both texts
        /// stay in properties so SaveReport can include them.
        /// </summary>
        public void Apply(string tpl_file_path, string json_data_file_path, string result_file_path)
        {
            txtTemplate = ReadAllText(tpl_file_path);
            txtJsonParameters = File.ReadAllText(json_data_file_path);
            IParameter root = ParameterParserStringifier.Parse(txtJsonParameters);
            Apply(root, result_file_path);
        }

        /// <summary>
        /// txtTemplate must already be set, as the path overload does. Each stage consumes the
        /// output of the one before. The result is built in memory first, kept in txtResult, then
        /// written with Encoding.Default. Finished is set only when all of this succeeds; an
        /// exception leaves it unchanged.
        /// </summary>
        public void Apply(IParameter parameter, string result_file_path)
        {
            // Root context: the parsed parameter is both Root and Current, and function names
            // resolve through Functions.
            IContext cx = new RootContext(parameter, Functions);
            var tpl_fragments = parser.Parse(txtTemplate);
            var param_fragments = pparser.Parametrize(tpl_fragments);
            var tree_fragments = tree_builder.BuildTree(param_fragments);

            ResultFilePath = result_file_path;
            using (var sw = new StringWriter())
            {
                applicator.Apply(tree_fragments, cx, sw);
                sw.Flush();
                txtResult = sw.ToString();
                System.IO.File.WriteAllText(ResultFilePath, txtResult, Encoding.Default);
            }

            Finished = DateTime.Now;
        }

        public void OpenGeneratedFile()
        {
            OpenFile(ResultFilePath);
        }

        /// <summary>
        /// Outside Unix the path itself is started, so the system opens it with its associated
        /// program. On Unix the path goes to xdg-open with backslashes turned into slashes and
        /// wrapped in quotes so that spaces survive.
        /// </summary>
        public static void OpenFile(string file_path)
        {
            Process prc = new Process();
            prc.StartInfo.FileName = file_path;
            // Mono cannot shell-open a document on Linux; there xdg-open is the shell.
            if (Environment.OSVersion.Platform == PlatformID.Unix)
            {
                prc.StartInfo.FileName = "xdg-open";
                prc.StartInfo.Arguments = "\"" + file_path.Replace('\\', '/') + "\"";
                prc.StartInfo.UseShellExecute = false;
            }
            prc.Start();
        }

        /// <summary>
        /// Writes a System.IO.Packaging package, replacing any file already at report_file_path.
        /// report.xml is always written; the other parts follow report_options, so IncludeDocument
        /// alone adds only document.rtf from txtResult. UserNotes is stored on this object first so
        /// that the copy taken for serialization carries it.
        /// </summary>
        public void SaveReport(string report_file_path, string user_notes, int report_options)
        {
            UserNotes = user_notes;
            var package = Package.Open(report_file_path, FileMode.Create);
            try
            {
                XmlSerializer xs = new XmlSerializer(typeof(ApplicationResult));
                // Clearing Log on the copy leaves this.Log intact, because only the copy's
                // reference is reset.
                ApplicationResult ar = new ApplicationResult(this);
                if ((report_options & (int)ReportOptions.IncludeLog) == 0)
                {
                    ar.Log = null;
                }
                SaveReportPath(package, "report.xml", "text/xml", (TextWriter w) =>
                {
                    xs.Serialize(w, ar);
                });
                if ((report_options & (int)ReportOptions.IncludeParameters) != 0)
                {
                    SaveReportPath(package, "parameters.json.xml", "text/json", (TextWriter w) =>
                    {
                        w.Write(txtJsonParameters);
                    });
                }
                if ((report_options & (int)ReportOptions.IncludeDocument) != 0)
                {
                    SaveReportPath(package, "document.rtf", "text/rtf", (TextWriter w) =>
                    {
                        w.Write(txtResult);
                    });
                }
                if ((report_options & (int)ReportOptions.IncludeTemplate) != 0)
                {
                    SaveReportPath(package, "template.rtf", "text/rtf", (TextWriter w) =>
                    {
                        w.Write(txtTemplate);
                    });
                }
            }
            finally
            {
                // The package is disposed even when writing a part fails, which closes the file.
                if (package != null)
                {
                    ((IDisposable)package).Dispose();
                }
            }
        }

        private delegate void DelegateSaveReportPart(TextWriter writer);
        /// <summary>
        /// Each part is created at a package URI made from the relative name, so "report.xml"
        /// becomes part "/report.xml" with normal compression. Disposing the StreamWriter flushes
        /// the text into the part stream before the next part is added.
        /// </summary>
        private void SaveReportPath(Package package, string uri, string contentType, DelegateSaveReportPart d)
        {
            var relativeLocationUri = PackUriHelper.CreatePartUri(new Uri(uri, UriKind.Relative));
            var packagePart = package.CreatePart(relativeLocationUri, contentType, CompressionOption.Normal);
            using (var stream = packagePart.GetStream())
            {
                using (TextWriter writer = new StreamWriter(stream))
                {
                    d(writer);
                }
            }
        }
    }
}
