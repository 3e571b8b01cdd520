/*
 * Drives Microsoft Excel through COM to fill and show report workbooks. There are two paths.
 * OpenHtml converts an HTML file into an .xls workbook and shows it or quits. OpenXLS copies a
 * template workbook, then IndexCells maps its defined names so that SetCell can write values into
 * their ranges. The application, the workbook and the indexed names are held in fields. Save, Show
 * or Quit must end each session, because Show, Quit and OpenHtml call Disjoin to release those COM
 * references.
 */
using System;
using System.IO;
using System.Collections;
using System.Data.SqlClient;
using System.Runtime.InteropServices;
using System.Reflection;
using System.Windows.Forms;
using Excel = Microsoft.Office.Interop.Excel;
using Word = Microsoft.Office.Interop.Word;
using System.Threading;
using System.Globalization;

using log4net;

namespace GALRIRIX.ReportLib
{
	public class MSExcelEditor : IDocumentEditor
	{
		protected static ILog _log = LogManager.GetLogger("MSExcelEditor");

		/// <summary>
		/// Passed for every optional COM parameter, so Excel applies its own default for each one.
		/// </summary>
		protected object MISSING = Missing.Value;

		protected Excel.ApplicationClass _excelApp;
		protected Excel.Workbook _excelBook;

		/// <summary>
		/// Maps each upper-cased defined name to its Excel.Name object; it is filled by IndexCells.
		/// SetCell removes an entry once its value is written, so each name is filled at most once
		/// per indexing.
		/// </summary>
		protected Hashtable _cells;

		private bool _showdocument = true;
		public bool ShowDocument
		{
			get { return _showdocument; }
			set { _showdocument = value; }
		}

		/// <summary>
		/// Opens the HTML file, saves it as a binary workbook at dstFileName or at a generated temp
		/// name, and closes it. When ShowDocument is set, it then shows a workbook based on that
		/// file; otherwise it quits Excel.
		/// </summary>
		public void OpenHtml(string tmpFileName, string dstFileName, string caption)
		{
			string tmpFullFName = Path.GetFullPath(tmpFileName);

			_CreateExcelApp();

			// The workbook calls below run under the en-US culture, and the caller's culture is
			// put back before the references are released.
			CultureInfo curcult = Thread.CurrentThread.CurrentCulture;
			Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US");

			_excelBook = _excelApp.Workbooks.Open(tmpFullFName, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING);

			// An empty dstFileName selects a temp .xls name, and that file is deleted further down
			// once the shown workbook has been created from it.
			object dstFullFName = dstFileName != string.Empty ? dstFileName : Document._GenTmpName("xls", "xls");
			object format = Excel.XlFileFormat.xlWorkbookNormal;
			_excelBook.SaveAs(dstFullFName, format, MISSING, MISSING, MISSING, MISSING, Excel.XlSaveAsAccessMode.xlNoChange, MISSING, MISSING, MISSING, MISSING);

			// Closes every open workbook, including the HTML source, so neither file stays held by
			// Excel.
			_excelApp.Workbooks.Close();

			if(ShowDocument)
			{
				// Add uses the saved file as a template and yields an unsaved copy, which is why
				// the temp file can be deleted right after.
				_excelBook = _excelApp.Workbooks.Add(dstFullFName);

				if(dstFileName==string.Empty)
					File.Delete(dstFullFName.ToString());

				_excelApp.ActiveWindow.Caption = caption;

				// Marked unsaved so that closing the window prompts the user to save the report.
				_excelBook.Saved = false;
				_excelApp.Visible = true;
			}
			else
			{
				Quit();
			}

			Thread.CurrentThread.CurrentCulture = curcult;
			// Releases only the COM references; a shown Excel window stays open for the user.
			Disjoin();
		}



		private void _CreateExcelApp()
		{
			try
			{
				_excelApp = new Excel.ApplicationClass();
			}
			catch(Exception e)
			{
				throw new ApplicationException("Не удалось создать объект Excel. Проверьте что Microsoft Excel корректно установлен на данной машине.", e);
			}
		}	

		/// <summary>
		/// Reuses a running Excel instance and creates one only when none is held. The workbook
		/// opened here replaces _excelBook.
		/// </summary>
		public void LoadXLS(string template, bool freadonly)
		{
			if(_excelApp==null) _CreateExcelApp();

			string filename = template;
			object freadonly_ = freadonly;

			_excelBook = _excelApp.Workbooks.Open(filename, MISSING, freadonly_, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING, MISSING);
		}

		/// <summary>
		/// Copies the template to dstFileName, or to a temp name when it is empty, and deletes any
		/// file already there. It then opens the copy for editing, so the template itself is never
		/// modified.
		/// </summary>
		public void OpenXLS(string FileName, string caption, string dstFileName)
		{
			_CreateExcelApp();

			string template = dstFileName != string.Empty ? dstFileName : Document._GenTmpName("xls", "xls");
			if(File.Exists(template))
				File.Delete(template);
			File.Copy(FileName, template);

			FileInfo fi  = new FileInfo(template);
			// A copy of a read-only template keeps that attribute, so it is cleared here or the
			// later Save would fail.
			if((fi.Attributes & FileAttributes.ReadOnly) == FileAttributes.ReadOnly)
				fi.Attributes ^= FileAttributes.ReadOnly;

			LoadXLS(template, false);
			_excelApp.ActiveWindow.Caption = caption;
		}

		/// <summary>
		/// Rebuilds _cells from the workbook's defined names. Keys are upper-cased, so SetCell
		/// matches only upper-case names, and when two names differ only in case, the first one
		/// found is kept.
		/// </summary>
		public void IndexCells()
		{
			_cells = new Hashtable();

			Excel.Names names = ((Excel.WorkbookClass)_excelBook).Names;

			// COM collections are 1-based, so the loop runs from 1 to Count inclusive.
			for(int i=1; i<= names.Count; i++)
			{
				Excel.Name n = names.Item(i, MISSING, MISSING);
				string s = n.Name.ToUpper();
				
				if(!_cells.ContainsKey(s))
					_cells.Add(s, n);
			}
		}

		public ArrayList ScanCells()
		{
			return ScanCells(false);
		}

		/// <summary>
		/// Lists the distinct names of the form prefix.rest whose first part equals the configured
		/// AppPrefix (case-sensitive). For example, with prefix "R", the name "R.TOTAL" yields
		/// "TOTAL", or "R.TOTAL" itself when all is true. Names without a dot are skipped.
		/// </summary>
		public ArrayList ScanCells(bool all)
		{
			ArrayList keys = new ArrayList();

			Excel.Names names = ((Excel.WorkbookClass)_excelBook).Names;

			for(int i=1; i<= names.Count; i++)
			{
				Excel.Name n = names.Item(i, MISSING, MISSING);
				string s = n.Name;
				
				string[] fields = s.Split(new char[]{'.'});
				if(fields.Length > 1 && fields[0]==Config.TheInstance.AppPrefix)
				{
					string name = all ? s : fields[1];
					if(!keys.Contains(name))
						keys.Add(name);
				}

				// Each Name wrapper is released as soon as it has been read, so the scan leaves no
				// references behind.
				Marshal.ReleaseComObject(n);
				n = null;
			}

			return keys;
		}

		/// <summary>
		/// Opens fname read-only, merges its distinct keys into the caller's list and quits Excel.
		/// A missing file leaves keys unchanged.
		/// </summary>
		public void ScanCells(string fname, ArrayList keys, bool all)
		{
			if(File.Exists(fname))
			{
				LoadXLS(fname, true);

				foreach(string s in ScanCells(all))
					if(!keys.Contains(s))
						keys.Add(s);

				Quit();
			}
		}

		/// <summary>
		/// Writes Value into the range of the indexed name. It needs IndexCells to have run first.
		/// An unknown name is ignored, and any COM failure is logged instead of thrown.
		/// </summary>
		public void SetCell(string cellName, string Value)
		{
			try
			{
				if(_cells.ContainsKey(cellName))
				{
					_log.DebugFormat("Request for replacing field {0}", cellName);

					Excel.Name field = (Excel.Name)_cells[cellName];
					field.RefersToRange.Value = Value;
					_cells.Remove(cellName);
				}
			}
			catch(Exception e)
			{
					_log.Error("Error to insert values in a cell", e);
			}
		}

		public void Save()
		{
			if(_excelBook != null)
				_excelBook.Save();
		}

		/// <summary>
		/// Releases the remaining name wrappers, then the workbook, then the application. The keys
		/// are copied first because assigning into the Hashtable while enumerating its Keys would
		/// invalidate the enumerator.
		/// </summary>
		private void Disjoin()
		{
			if(_cells!=null)
			{
				ArrayList a = new ArrayList();
				foreach(object key in _cells.Keys)
				{
					string skey = (string)key;
					a.Add(skey);
				}

				foreach(object key in a)
				{
					string skey = (string)key;
					Marshal.ReleaseComObject(_cells[skey]);
					_cells[skey] = null;
				}
			}

			if(_excelBook != null)
			{
				Marshal.ReleaseComObject(_excelBook);
				_excelBook = null;
			}

			if(_excelApp != null)
			{
				Marshal.ReleaseComObject(_excelApp);
				_excelApp = null;
			}

			// The forced collections finalize any remaining runtime-callable wrappers so that the
			// Excel process is not kept alive by them.
			GC.Collect(GC.MaxGeneration);
			GC.WaitForPendingFinalizers();
			GC.Collect();
		}

		/// <summary>
		/// Leaves Excel running and visible to the user, and only drops this object's references to
		/// it.
		/// </summary>
		public void Show()
		{
			_excelApp.Visible = true;
			Disjoin();
		}

		public void Quit()
		{
			try
			{
				if(_excelApp != null)
				{
					// The active book, if any, is marked as saved so Quit does not raise a save
					// prompt.
					if(_excelApp.ActiveWorkbook != null)
						_excelApp.ActiveWorkbook.Saved = true;
					_excelApp.Quit();
					Disjoin();
				}
			}
			catch
			{
			}
		}
	}
}
