/*
 * Describe a template package: its file path, name, content and test cases. Each test case pairs
 * input parameters with an expected result and an output path, and the collection names one
 * default case.
 */
using System.Collections.Generic;

#region Package

namespace GALRIRIX.Tpl {
    public interface IPackage {
        string FilePath {get; set;}
        string Name { get; set; }
        string Content { get; set; }
        ITestCases TestCases { get; set; }
    }

    public interface ITestCases : IEnumerable<ITestCase> {
        ITestCase Default { get; set; }
    }

    public interface ITestCase {
        string Name { get; set; }
        IParameter Parameters { get; set; }
        string EtalonResult { get; set; }   // in Tpl with .res.tpl extension
        string ResultPath { get; set; }     // output result file
    }
}

#endregion
