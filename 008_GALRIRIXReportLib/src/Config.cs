using System;
using System.Configuration;
using System.IO;

namespace GALRIRIX.ReportLib
{
	/// <summary>
	/// Settings of the report library: the merge-field prefix of the program's own fields and the template folders.
	/// Defaults come from the appSettings keys ReportLib.AppPrefix, ReportLib.TplDir and ReportLib.TplCustomDir.
	/// </summary>
	public class Config
	{
		public static readonly Config TheInstance = new Config();

		/// <summary>First part of the program's merge-field names (PREFIX.KEY), upper case.</summary>
		public string AppPrefix { get; set; }

		/// <summary>Template folder; file names are appended to it as they are, so it ends with a separator.</summary>
		public string TplDir { get; set; }

		/// <summary>Folder of the user's own templates.</summary>
		public string TplCustomDir { get; set; }

		private Config()
		{
			AppPrefix = (ConfigurationManager.AppSettings["ReportLib.AppPrefix"] ?? "AMA").ToUpper();
			TplDir = ConfigurationManager.AppSettings["ReportLib.TplDir"] ?? Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates");
			if (!TplDir.EndsWith(Path.DirectorySeparatorChar.ToString()))
				TplDir += Path.DirectorySeparatorChar;
			TplCustomDir = ConfigurationManager.AppSettings["ReportLib.TplCustomDir"] ?? Path.Combine(TplDir, "custom");
		}
	}
}
