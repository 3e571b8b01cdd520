using System;
using System.Windows.Forms;

namespace GALRIRIX.Tpl
{
  /// <summary>
  /// The template editor: loads the template package named on the command line and opens the Editor on it.
  /// </summary>
  static class Program
  {
    [STAThread]
    static void Main(string[] args)
    {
      if (args.Length != 1)
      {
        Console.Error.WriteLine("usage: GALRIRIXTpl.UI.exe <template.rtf>");
        Environment.Exit(2);
      }
      Application.EnableVisualStyles();
      UI.Editor editor = new UI.Editor();
      // The package builds its backup and result paths from this one, so it must be full.
      editor.DataLoad(TemplatePackage.LoadFromFile(System.IO.Path.GetFullPath(args[0])));
      Application.Run(editor);
    }
  }
}
