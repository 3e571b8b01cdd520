/*
 * Loads test cases from a directory tree, one case per subdirectory, and keeps a small
 * XML-serialised description record. Each case holds its name, parameters parsed from JSON, an
 * optional reference result, and the path where a produced result goes. TestCases gathers the
 * cases and picks a default one.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Linq;

namespace GALRIRIX.Tpl
{
    public class TestCase : ITestCase
    {
        #region ITestCase Members
        public string Name { get; set; }
        public IParameter Parameters { get; set; }
        public string EtalonResult { get; set; }
        public string ResultPath { get; set; }

        #endregion

        /// <summary>
        /// The name comes from the directory, and parameters are read from dat.json.txt and parsed
        /// as JSON. The reference doc.etalon.rtf is optional; when it is absent, EtalonResult stays
        /// null.
        /// </summary>
        public static TestCase LoadFromDir(DirectoryInfo dir)
        {
            TestCase tc = new TestCase();
            string file_path = Path.Combine(dir.FullName, "dat.json.txt");
            tc.Name = dir.Name;

            Parameter.IParserStringifier parser_stringifier = Parameter.JsonParserStringifier.Instance;

            tc.Parameters = parser_stringifier.Parse(Applicator.ReadAllText(file_path));

            string etalon_path = Path.Combine(dir.FullName, "doc.etalon.rtf");
            if (File.Exists(etalon_path))
            {
                tc.EtalonResult = Applicator.ReadAllText(etalon_path);
            }

            // The result path is set whether or not the file exists, since it is the location for
            // output.
            tc.ResultPath = Path.Combine(dir.FullName, "doc.result.rtf");

            return tc;
        }
    }

              
    public class TestCases : List<TestCase>, ITestCases
    {
        private ITestCase m_Default;

        /// <summary>
        /// Exposes the list as ITestCase items for the ITestCases interface.
        /// </summary>
        IEnumerator<ITestCase> IEnumerable<ITestCase>.GetEnumerator()
        {
            return this.OfType<ITestCase>().GetEnumerator();
        }

        #region ITestCases Members

        ITestCase ITestCases.Default { 
            get
            {
                // Without an explicit default, the first loaded case is used, or null when the
                // list is empty.
                if (null == m_Default)
                {
                    return Count > 0 ? this[0] : null;
                }
                else
                {
                    return m_Default;
                }
            } 
        
            set
            {
                m_Default = value;
            }
        }
        #endregion

        public static TestCases LoadFromDirectory(string test_dir_path)
        {
            TestCases tcs = new TestCases();
            DirectoryInfo di = new DirectoryInfo(test_dir_path);
            // A missing directory gives an empty collection rather than an exception.
            // Subdirectories whose names start with '.' are skipped, and the rest are added in the
            // order GetDirectories returns them, which decides the fallback default.
            if (di.Exists)
            {
                DirectoryInfo[] test_dirs = di.GetDirectories();
                foreach (DirectoryInfo test_dir in test_dirs)
                {
                    if (!test_dir.Name.StartsWith("."))
                    {
                        tcs.Add(TestCase.LoadFromDir(test_dir));
                    }
                }
            }

            return tcs;
        }
    }


    [Serializable]
    public class Passport
    {
        public string Name { get; set; }
        public string Description { get; set; }

        public string DefaultTestCaseName { get; set; }

        public static Passport ReadFromXmlFile(string xml_file_name)
        {
            // DTD processing is prohibited and no resolver is set, so a document containing a DTD
            // fails to load instead of being expanded.
            using (System.IO.TextReader textReader = new System.IO.StreamReader(xml_file_name))
            using (System.Xml.XmlReader xmlReader = System.Xml.XmlReader.Create(textReader, new System.Xml.XmlReaderSettings { DtdProcessing = System.Xml.DtdProcessing.Prohibit, XmlResolver = null }))
            {
                System.Xml.Serialization.XmlSerializer deserializer = new System.Xml.Serialization.XmlSerializer(typeof(Passport));
                return (Passport)deserializer.Deserialize(xmlReader);
            }
        }

        public void WriteToXmlFile(string xml_file_name)
        {
            // StreamWriter replaces any existing file at this path.
            using (System.IO.TextWriter textWriter = new System.IO.StreamWriter(xml_file_name))
            {
                System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(typeof(Passport));
                serializer.Serialize(textWriter, this);
                textWriter.Flush();
            }
        }
    }
}
