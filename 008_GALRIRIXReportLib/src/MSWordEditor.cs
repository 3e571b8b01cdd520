/*
 * Automates Microsoft Word through COM to build reports from .doc templates. OpenDoc copies a
 * template, opens the copy and inserts a body file at the BODY bookmark. IndexFields then groups
 * the document's MERGEFIELDs by name, so that SetField can write values or pictures into them and
 * InsertFiles can replace file fields with generated HTML. Scan methods list the field keys of one
 * or more template files. Every path holds the application and document in fields, and Save, Show,
 * Quit or Disjoin must be called to restore the view or release those COM references.
 */
using System;
using System.IO;
using System.Xml;
using System.Drawing;
using System.Collections;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Reflection;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Diagnostics;

using Word = Microsoft.Office.Interop.Word;

using log4net;

namespace GALRIRIX.ReportLib
{
	public class MSWordEditor : IDocumentEditor
	{
		/// <summary>
		/// Field name that marks a file-insertion field rather than a value field.
		/// </summary>
		public const string AppPrefixFile = "ШАБЛОН";
		/// <summary>
		/// Middle part of a three-part field name that marks a user parameter; the third part is
		/// the parameter's type.
		/// </summary>
		public const string AppPrefixParam = "ПОЛЬЗОВАТЕЛЬСКИЙ_ПАРАМЕТР";
		protected static ILog _log = LogManager.GetLogger("MSWordEditor");

		protected object MISSING = Missing.Value;
		
		protected Word.ApplicationClass _wordApp;
		protected Word.Document _wordDoc;

		/// <summary>
		/// Maps each field key to the list of Word.Field objects that carry it; several fields can
		/// share one key.
		/// </summary>
		protected Hashtable _fields;
		/// <summary>
		/// Holds the fields named AppPrefixFile, which InsertFiles processes.
		/// </summary>
		protected ArrayList _fieldsFile;
		/// <summary>
		/// Whitespace splitter for field codes, such as " MERGEFIELD A.B \* MERGEFORMAT ".
		/// </summary>
		protected static Regex _regex = new Regex(@"\s+");

		private bool _showdocument = true;
		public bool ShowDocument
		{
			get { return _showdocument; }
			set { _showdocument = value; }
		}

		/// <summary>
		/// When flgInit is set, pagination and screen updating are turned off to speed up bulk
		/// edits; _RestoreDocView turns them back on.
		/// </summary>
		private void _CreateWordApp(bool flgInit)
		{
			try
			{
				_log.Debug("Activating new MS Word instance...");

				_wordApp = new Word.ApplicationClass();
				if(flgInit)
				{
					_wordApp.Options.Pagination = false;
					_wordApp.ScreenUpdating = false;			
				}

				_log.Debug("Activating MS Word instance DONE");
			}
			catch(Exception e)
			{
				throw new ApplicationException("Не удалось создать объект Word. Проверьте что Microsoft Word корректно установлен на данной машине.", e);
			}
		}	
		

		/// <summary>
		/// Reuses a running Word instance, so several files can be scanned in one process; it
		/// creates a new instance only when none is held.
		/// </summary>
		public void LoadDoc(string template, bool freadonly)
		{
			_log.DebugFormat("Loading document {0}", template);

			if(_wordApp==null) _CreateWordApp(true);

			object filename = template;
			object freadonly_ = freadonly;

			_wordDoc = _wordApp.Documents.Open(ref filename, ref MISSING, ref freadonly_, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING);
		}

		/// <summary>
		/// Copies the template to dstFileName, or to a temp .doc name, and deletes any file already
		/// at that path. It then opens the copy for editing and fills the BODY bookmark with the
		/// file named by content. The template file itself stays unchanged.
		/// </summary>
		public void OpenDoc(string template, string content, string caption, string dstFileName)
		{
			_log.DebugFormat("Openning of document teplate '{0}' content '{1}'", template, content);

			_CreateWordApp(true);

			string docname = dstFileName != string.Empty ? dstFileName : Document._GenTmpName("doc", "doc");
			if(File.Exists(docname))
				File.Delete(docname);
			File.Copy(template, docname);

			FileInfo fi  = new FileInfo(docname);
			// A copy of a read-only template keeps that attribute, so it is cleared to let Word
			// save the copy.
			if((fi.Attributes & FileAttributes.ReadOnly) == FileAttributes.ReadOnly)
				fi.Attributes ^= FileAttributes.ReadOnly;

			LoadDoc(docname, false);

			InsertFileContent("BODY", content);

			// Normal view is kept while fields are filled, because page layout is slower; Save and
			// Show switch back to page view.
			_wordDoc.ActiveWindow.View.Type = Word.WdViewType.wdNormalView;
			_wordDoc.ActiveWindow.Caption = caption;

			_log.Debug("Document openned OK");
		}

		/// <summary>
		/// Restores page view, pagination and screen updating before saving, so that the user sees
		/// a normal document.
		/// </summary>
		public void Save()
		{
			if(_wordDoc != null)
			{
				_RestoreDocView();
				_wordDoc.Save();
			}
		}

		public void SaveAsHtml(string fname)
		{
			SaveAs(fname, (int)Word.WdSaveFormat.wdFormatHTML);
		}

		/// <summary>
		/// Every optional argument is given explicitly: no passwords, no locking and no embedded
		/// fonts. The file is also added to Word's recent list.
		/// </summary>
		public void SaveAs(string fname, int format)
		{
			object objFile = fname;
			object objFormat = format;
			object LockComments = false;
			object Password = "";
			object AddToRecent = true;
			object WritePassword = "";
			object ReadOnlyRecommended = false;
			object EmbedTrueTypeFonts = false;
			object SaveNativePictureFormat = false;
			object SaveFormsData = false;
			object SaveAsAOCELetter = false;

			_wordDoc.SaveAs(ref objFile, ref objFormat, ref LockComments, ref Password, 
				ref AddToRecent, ref WritePassword, ref ReadOnlyRecommended, 
				ref EmbedTrueTypeFonts, ref SaveNativePictureFormat, ref SaveFormsData, 
				ref SaveAsAOCELetter);
		}

		/// <summary>
		/// Creates a new, unnamed document based on the template rather than opening the template
		/// file.
		/// </summary>
		public void OpenTemplate(string template, string caption)
		{
			object filename = template;

			_CreateWordApp(true);
			
			_wordDoc = _wordApp.Documents.Add(ref filename, ref MISSING, ref MISSING, ref MISSING);

			_wordDoc.ActiveWindow.View.Type = Word.WdViewType.wdNormalView;
			_wordDoc.ActiveWindow.Caption = caption;
		}


		/// <summary>
		/// Opens the file in whatever application the shell associates with it.
		/// </summary>
		public static void EditTemplate(string template)
		{
			// Mono on Linux hands no file to the desktop; xdg-open does there.
			if (Environment.OSVersion.Platform == PlatformID.Unix) { Process.Start("xdg-open", "\"" + template + "\""); return; }
			ProcessStartInfo startInfo = new ProcessStartInfo(template);
				startInfo.UseShellExecute = true;
			Process.Start(startInfo);
		}


		/// <summary>
		/// Opens the template itself for editing without the bulk-edit settings. When onsave is
		/// given, it is attached to the application's DocumentBeforeSave event, so the caller can
		/// react to every save.
		/// </summary>
		public void EditTemplateHooked(string template, Word.ApplicationEvents2_DocumentBeforeSaveEventHandler onsave)
		{
			object filename = template;

			_CreateWordApp(false);
			
			_wordDoc = _wordApp.Documents.Open(ref filename, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING);

			if(onsave!=null)
				_wordApp.DocumentBeforeSave += onsave;

			_wordDoc.ActiveWindow.View.Type = Word.WdViewType.wdPageView;
			_wordApp.Visible = true;
		    _wordApp.Activate();
		}

		/// <summary>
		/// Opens the HTML file, saves it as a .doc at dstFileName or at a generated temp name, and
		/// closes it without saving. When ShowDocument is set, it shows the result; otherwise it
		/// quits Word.
		/// </summary>
		public void OpenHtml(string tmpFileName, string dstFileName, string caption)
		{
			object bFalse = false;

			object tmpFullFName = Path.GetFullPath(tmpFileName);

			_CreateWordApp(false);
			
			_wordDoc = _wordApp.Documents.Open(ref tmpFullFName, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING);


			object dstFullFName = dstFileName != string.Empty ? dstFileName : Document._GenTmpName("doc", "doc");
			// wdFormatDocument is the binary .doc format.
			object format = (int)Word.WdSaveFormat.wdFormatDocument;
			object isLocked = false;

			_wordDoc.SaveAs(ref dstFullFName, ref format, ref MISSING, ref MISSING, 
					 ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
					 ref MISSING, ref MISSING, ref MISSING);

			_wordDoc.Close(ref bFalse, ref MISSING, ref MISSING);

			if(ShowDocument)
			{
				// A named target is reopened as itself. A temp file is only used as a template for
				// a new document, so the temp file can be deleted at the end.
				if(dstFileName!=string.Empty)
				{
					_wordDoc = _wordApp.Documents.Open(ref dstFullFName, ref MISSING, ref isLocked, 
						ref MISSING, ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
						ref MISSING, ref MISSING, ref MISSING, ref MISSING);
				}
				else
				{
					_wordDoc = _wordApp.Documents.Add(ref dstFullFName, ref MISSING, ref MISSING, ref MISSING);
				}

				_wordDoc.ActiveWindow.Caption = caption;
				// A named file was just saved, so it counts as saved; a document based on the temp
				// file is marked unsaved so that closing prompts the user.
				_wordDoc.Saved = dstFileName!=string.Empty;
				_wordApp.Visible = true;
				_wordApp.Activate();
			}
			else
			{
				Quit();
			}

			// Drops the COM references while a shown Word window stays open.
			Disjoin();

			try
			{
				// Deletion errors are only logged, so a temp file that stays locked does not fail
				// the call.
				if(dstFileName==string.Empty)
					File.Delete(dstFullFName.ToString());
			}
			catch(Exception e)
			{
				_log.Debug("Ошибка при удалении временного файла", e);
			}
		}

		/// <summary>
		/// Releases the document and application wrappers without closing anything in Word.
		/// </summary>
		public void Disjoin()
		{
			DisjoinDoc();
			DisjoinApp();
		}

		private void DisjoinDoc()
		{
			if(_wordDoc != null)
			{
				Marshal.ReleaseComObject(_wordDoc);
				_wordDoc = null;
			}
		}

		private void DisjoinApp()
		{
			if(_wordApp != null)
			{
				Marshal.ReleaseComObject(_wordApp);
				_wordApp = null;
			}
		}

		/// <summary>
		/// Closes the document without saving and releases it, but keeps the application reference.
		/// That way the next LoadDoc reuses the same Word instance.
		/// </summary>
		internal void CloseDocAndDisjoin()
		{
			if(_wordDoc != null)
			{
				object bFalse = false;
				_wordDoc.Close(ref bFalse, ref MISSING, ref MISSING);
				Marshal.ReleaseComObject(_wordDoc);
				_wordDoc = null;
			}
		}

		private void _RestoreDocView()
		{
			_wordDoc.ActiveWindow.View.Type = Word.WdViewType.wdPageView;
			_wordApp.Options.Pagination = true;
			_wordApp.ScreenUpdating = true;
		}

		public void Show()
		{
			_RestoreDocView();

			_wordApp.Visible = true;
			_wordApp.Activate();
			Disjoin();
		}

		public void Quit()
		{
			try
			{	
				if(_wordApp != null)
				{
					object bFalse = false;
					_wordApp.Quit(ref bFalse, ref MISSING, ref MISSING);
					Disjoin();
				}
			}
			catch(Exception e) // Если Word.Application в процессе закрытия то будет ошибка, которую проглатывем чтобы неповесить весь процесс ProxyReport.exe
			{
				_log.Debug("Ошибка при закрытии объекта Word.Application", e);
			}
		}

		/// <summary>
		/// Replaces every case-sensitive, whole-word match of fieldName with Value. The search runs
		/// forward from the selection and stops at the end of the document instead of wrapping.
		/// </summary>
		public void ReplaceField(string fieldName, string Value)
		{
			//	Clean out and prime Find object
            Word.Find find = _wordApp.Selection.Find;
			find.ClearFormatting();
            find.Replacement.ClearFormatting();
            find.Text = fieldName;
            find.Replacement.Text = Value;

			//	Set Find options
            find.Forward = true;
            find.Wrap = Word.WdFindWrap.wdFindStop;
            find.Format = false;
            find.MatchCase = true;
            find.MatchWholeWord = true;
            find.MatchWildcards = false;
            find.MatchSoundsLike = false;
            find.MatchAllWordForms = false;

			//	Replace each instance of this form with the new form letter
            object replace = Word.WdReplace.wdReplaceAll;
			find.Execute(ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref replace, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING);
		}

		/// <summary>
		/// Runs a case-insensitive, whole-word search that wraps around the document. It returns
		/// whether a match was found, and a match moves the selection to it.
		/// </summary>
		public bool FindText(string Value)
		{
			//	Clean out and prime Find object
            Word.Find find = _wordApp.Selection.Find;
			find.ClearFormatting();
            find.Text = Value;
            find.Replacement.Text = "";

			//	Set Find options
            find.Forward = true;
            find.Wrap = Word.WdFindWrap.wdFindContinue;
            find.Format = false;
            find.MatchCase = false;
            find.MatchWholeWord = true;
            find.MatchWildcards = false;
            find.MatchSoundsLike = false;
            find.MatchAllWordForms = false;

			if(find.Execute(ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING, ref MISSING, 
				ref MISSING, ref MISSING, ref MISSING,
				ref MISSING, ref MISSING, ref MISSING, ref MISSING))
			{
				return true;
			}
			else
				return false;
		}

		public void HideFields()
		{
		}

		/// <summary>
		/// Overwrites the text of the bookmark's range. A missing bookmark is ignored.
		/// </summary>
		public void SetBookmarkedField(object fieldName, string Value)
		{
			if(_wordDoc.Bookmarks.Exists(fieldName.ToString()))
				_wordDoc.Bookmarks.Item(ref fieldName).Range.Text = Value;
			else 
			{
			}
		}

		/// <summary>
		/// Fills every indexed field under fieldName and needs IndexFields to have run first. A
		/// Bitmap is saved to a temp PNG, inserted inline and the file deleted; any other value
		/// goes in as text. Each field is then unlinked to static text.
		/// </summary>
		public void SetField(string fieldName, object Value)
		{
			_log.DebugFormat("Request for replacing field {0}", fieldName);

			if(_fields.ContainsKey(fieldName))
			{
				ArrayList flist = new ArrayList();

                string picname;
				foreach(Word.Field fld in (ArrayList)_fields[fieldName])
				{
					try
					{
						if(fld!=null)
						{
							_log.DebugFormat("\t\\_replacing field {0} in word mergfield {1}", fieldName, fld.Code.Text.Trim());

                            if (Value is Bitmap)
                            {
                                // react on picture
                                fld.Result.Text = string.Empty;
                                picname = Document._GenTmpName(string.Empty, ".png");
                                (Value as Bitmap).Save(picname);
                                fld.Result.InlineShapes.AddPicture(picname, ref MISSING, ref MISSING, ref MISSING);
                                File.Delete(picname); 
                            }
                            else
							    fld.Result.Text = Value.ToString();
							// Unlink turns the field into plain text, so a later field update
							// cannot overwrite the value written here.
							fld.ShowCodes = false;
							fld.Unlink();
							// Filled fields are collected and removed after the loop, because
							// removing them inside the foreach would break the enumeration. A
							// field that failed stays indexed, so a later call can try it again.
							flist.Add(fld);
						}
					}
					catch(Exception e)
					{
						_log.Error(string.Format("Error replacing field '{0}'", fieldName), e);
					}
				}

				foreach(Word.Field fld in flist)
					((ArrayList)_fields[fieldName]).Remove(fld);
			}
		}


		/// <summary>
		/// Returns the second whitespace token of the field code, upper-cased, and needs at least
		/// three tokens. For example, "MERGEFIELD r.name \* MERGEFORMAT" yields "R.NAME", while a
		/// bare "MERGEFIELD r.name" yields an empty string.
		/// </summary>
		public static string GetFieldName(Word.Field fld)
		{
            string[] sarr = _regex.Split(fld.Code.Text.Trim());
			if(sarr.Length > 2)
				return sarr[1].ToUpper();
			else
				return string.Empty;
		}

		/// <summary>
		/// Returns the third token, upper-cased, and needs at least four tokens. For file fields,
		/// this token is the template file name that InsertFiles appends to TplDir.
		/// </summary>
		public static string  GetFieldValue(Word.Field fld)
		{
			string[] sarr = _regex.Split(fld.Code.Text.Trim());
			if(sarr.Length > 3)
				return sarr[2].ToUpper();
			else
				return string.Empty;
		}

		/// <summary>
		/// A parameter's name is the field's displayed result with spaces and guillemets trimmed;
		/// for example, "«Start date»" gives "Start date".
		/// </summary>
		public static string GetCustomParamName(Word.Field fld)
		{
			if(fld==null || fld.Result==null || fld.Result.Text==null)
				return string.Empty;
			else
				return fld.Result.Text.Trim(new char[]{' ', '«', '»'});
		}

		/// <summary>
		/// Builds the key as field name + "." + the parameter name. In the name, spaces become
		/// underscores, non-word characters are removed and the result is upper-cased. For example,
		/// the result "«Start date»" gives the suffix "START_DATE".
		/// </summary>
		public static string GetCustomParamFullName(Word.Field fld)
		{
			return string.Format("{0}.{1}", GetFieldName(fld), Regex.Replace(GetCustomParamName(fld).Replace(" ", "_"), @"\W", "").ToUpper()).Trim();
		}

		/// <summary>
		/// Returns the type only for three-part names whose middle part is AppPrefixParam; for
		/// example, "X.&lt;AppPrefixParam&gt;.DATE" gives "DATE". Every other name gives an empty
		/// string.
		/// </summary>
		public static string GetCustomParamType(Word.Field fld)
		{
			string s = GetFieldName(fld);
			string[] fields = s.Split(new char[]{'.'});

			if(fields.Length==3 && fields[1].ToUpper()==AppPrefixParam)
				return fields[2].ToUpper().Trim();

			return string.Empty;
		}

		/// <summary>
		/// Rebuilds _fields and _fieldsFile from the MERGEFIELDs of the loaded document.
		/// User-parameter fields are keyed by their full name, AppPrefixFile fields go to the file
		/// list, and every other named field is keyed by its field name. Fields of any other type
		/// are ignored.
		/// </summary>
		public void IndexFields()
		{
			_log.Debug("Starting of word fields indexation...");

			_fields = new Hashtable();
			_fieldsFile = new ArrayList();

			foreach(Word.Field fld in _wordDoc.Fields)
			{
				if(fld.Type == Word.WdFieldType.wdFieldMergeField)
				{
					string name = string.Empty;

					// чтение данных пользовательского парметра 
					string cp_type = GetCustomParamType(fld);
					if(!string.IsNullOrEmpty(cp_type))
					{
						name = GetCustomParamFullName(fld);
						if(!string.IsNullOrEmpty(name))
						{
							if(!_fields.ContainsKey(name))
								_fields.Add(name, new ArrayList());

							((ArrayList)_fields[name]).Add(fld);
						}
					}
					// чтение данных поля 
					else
					{
						name = GetFieldName(fld);
						if(name!=string.Empty)
						{		
							// индексация файловых вставок
							if(name==AppPrefixFile)
								_fieldsFile.Add(fld);
							else
							{
								if(!_fields.ContainsKey(name))
									_fields.Add(name, new ArrayList());

								((ArrayList)_fields[name]).Add(fld);
							}
						}
					}
				}
			}

			// The debug listing walks every field's code again, so it runs only when debug logging
			// is on.
			if(_log.IsDebugEnabled)
			{
				_log.Debug("");

				foreach(string key in _fields.Keys)
				{
					_log.DebugFormat("-- List fields for key '{0}'", key);

					foreach(Word.Field fld in (ArrayList)_fields[key])
						_log.DebugFormat("    - Field '{0}'", fld.Code.Text.Trim());
				}

				_log.DebugFormat("-- List fields for files", new object[0]);

				foreach(Word.Field fld in _fieldsFile)
					_log.DebugFormat("    - Field '{0}'", fld.Code.Text.Trim());

				_log.Debug("");
			}
		}

		public ArrayList ScanFields()
		{
			return ScanFields(false);
		}

		/// <summary>
		/// Returns the distinct keys of fields named prefix.rest whose prefix matches the
		/// configured AppPrefix. The key is the full name when all is true, else the part after the
		/// prefix. A file field gives AppPrefixFile + ":" + its third token, such as
		/// "&lt;AppPrefixFile&gt;:FORM.XSL".
		/// </summary>
		public ArrayList ScanFields(bool all)
		{
			ArrayList keys = new ArrayList();

			foreach(Word.Field fld in _wordDoc.Fields)
			{
				if(fld.Type == Word.WdFieldType.wdFieldMergeField)
				{
                    string[] sarr = _regex.Split(fld.Code.Text.Trim());
					if(sarr.Length > 2)
					{
						string name = sarr[1].ToUpper();

						string[] fields = name.Split(new char[]{'.'});
						if(fields.Length > 1 && fields[0]==Config.TheInstance.AppPrefix)
						{
							string key = all ? name : fields[1];
							if(!keys.Contains(key))
								keys.Add(key);
						}
						else if (name.Equals(AppPrefixFile))
						{
							string key = name + ":" + sarr[2].ToUpper();
							if (!keys.Contains(key))
								keys.Add(key);
						}
					}
				}
			}

			return keys;
		}

		/// <summary>
		/// Opens fname read-only, merges its keys into the caller's list and closes the document
		/// while keeping Word running. A missing file leaves keys unchanged.
		/// </summary>
		public void ScanFields(string fname, ArrayList keys, bool all)
		{
			if(File.Exists(fname))
			{
				LoadDoc(fname, true);

				foreach(string s in ScanFields(all))
					if(!keys.Contains(s))
						keys.Add(s);

				CloseDocAndDisjoin();
			}
		}

		/// <summary>
		/// Collects the distinct user parameters of the loaded document. Deduplication depends on
		/// CustomParam's own equality, and a field with an empty full name or display name is
		/// skipped.
		/// </summary>
		public List<CustomParam> ScanCustomFields()
		{
			List<CustomParam> retVal = new List<CustomParam>();

			foreach (Word.Field fld in _wordDoc.Fields)
			{
				if (fld.Type == Word.WdFieldType.wdFieldMergeField)
				{
					if(!string.IsNullOrEmpty(GetCustomParamType(fld)))
					{
						string cp_full_name = GetCustomParamFullName(fld);
						string cp_name = GetCustomParamName(fld);

						if(!string.IsNullOrEmpty(cp_full_name) && !string.IsNullOrEmpty(cp_name))
						{
							CustomParam p = new CustomParam(cp_full_name, cp_name);
							if (!retVal.Contains(p))
								retVal.Add(p);
						}
					}
				}
			}

			return retVal;
		}

		/// <summary>
		/// Scans one file for both user parameters and regular keys in a single open, then closes
		/// it while keeping Word running.
		/// </summary>
		public void ScanAllFields(string fname, ArrayList keys, List<CustomParam> custom_keys, bool all)
		{
			if (File.Exists(fname))
			{
				LoadDoc(fname, true);

				foreach (CustomParam p in ScanCustomFields())
					if (!custom_keys.Contains(p))
						custom_keys.Add(p);

				foreach (string s in ScanFields(all))
					if (!keys.Contains(s))
						keys.Add(s);

				CloseDocAndDisjoin();
			}
		}


		/// <summary>
		/// Replaces the bookmark's range with the file's content, or clears the range when the file
		/// is missing. When the bookmark itself is missing, nothing happens.
		/// </summary>
		public void InsertFileContent(object fieldName, string fileName)
		{
			// получить закладку
			
			if(_wordDoc.Bookmarks.Exists(fieldName.ToString()))
			{
				_log.DebugFormat("Starting of insertion in filed {0} file {1}", fieldName, fileName);
				Word.Bookmark bmrk = _wordDoc.Bookmarks.Item(ref fieldName);
				Word.Range r = bmrk.Range;
	
				// вставить файл
				object bFalse = false;
				if (File.Exists(fileName))
					r.InsertFile(fileName, ref MISSING, ref bFalse, ref MISSING, ref MISSING);
				else
					r.Text = string.Empty;
				_log.Debug("Insertion completed OK");
			}
		}

		/// <summary>
		/// Places a collapsed bookmark named FILE just before the field's code, so the file is
		/// inserted at the field's position.
		/// </summary>
		public void InsertFileContent(Word.Field fld, string fileName)
		{
			object start = fld.Code.Start-1;
			object end = start;
			
			object r = _wordDoc.Range(ref start, ref end);
			Word.Bookmark bmrk = _wordDoc.Bookmarks.Add("FILE", ref r);
			InsertFileContent("FILE", fileName);
		}

		/// <summary>
		/// Treats the first row of the table under the bookmark as a template. Each cell's text,
		/// such as "[ITEM_PRICE]", names the element and attribute it takes. For each child element
		/// a new row is appended, and the value of child Item's attribute Price goes to the column
		/// whose template text equals "[ITEM_PRICE]".
		/// </summary>
		internal void FillSimpleTable(IGenerationController controller, object fieldName, IElement elem)
		{
			if(!_wordDoc.Bookmarks.Exists(fieldName.ToString()))
				return;
			Word.Range r = _wordDoc.Bookmarks.Item(ref fieldName).Range;
			if(r.Rows.Count>0&&elem.HasChildElements())
			{
				Word.Row tmp = r.Rows.Item(1);

				// Word ends each cell with \x0007 and a carriage return, so stripping the \x0007
				// and splitting on \x0D yields the cells' texts in column order.
				string[] cols = r.Text.Replace("\x0007", "").Split('\x0D');
				int cols_num = tmp.Cells.Count; 

				foreach(IElement e in elem.GetChildElements())
				{
					Word.Row newrow = r.Rows.Add(ref MISSING);

					// Insert data
					foreach(IAttribute attr in e.GetAttributes())
					{
						string key = "["+e.Name+"_"+attr.Name+"]";

						for(int n = 0; n < cols_num; n++)
						{
							if(cols[n] == key.ToUpper())
								newrow.Cells.Item(1+n).Range.Text = attr.Value.ToString();
						}
					}
					// An interruption returns at once, leaving the rows added so far and the
					// template row in place.
					if(controller.IsInterrupted())
						return ;
				}

				// Delete formatting row
				tmp.Delete();
			}

		}

		/// <summary>
		/// Replaces each indexed file field with HTML generated from the template file named by the
		/// field, using the XML data. A missing template or a failure skips only that insertion,
		/// and each field is removed either way.
		/// </summary>
		public void InsertFiles(XmlDocument xmldom)
		{
			_log.Debug("Starting of file substitution...");

			string fname;
			foreach(Word.Field fld in _fieldsFile)
			{
				try 
				{
					fname = Config.TheInstance.TplDir + GetFieldValue(fld);

					_log.DebugFormat("Inserting file {0}...", fname);
		
					// A missing file skips this insert only. The finally block still removes
					// this field.
					if (!File.Exists(fname))
						continue;
		
						// загрузить 'данные' формы
					string htmlname = Document._GenTmpName("html", "html");

					Document.GenerateHTML(htmlname, fname, xmldom);
					InsertFileContent(fld, htmlname);

					_log.DebugFormat("Inserting of file {0} DONE", fname);
				}
				catch (Exception e)
				{
					_log.Error("Error insert file", e);
				}
				finally
				{
					// The field's start position is read before deletion, because the Field object
					// cannot be used afterwards. The two characters before that position are then
					// cleared; for a start of 100, the range 98 to 100 becomes empty.
					int bkmrktmpStart = fld.Code.Start;
					fld.Delete();

					object start = bkmrktmpStart - 2;
					object end = bkmrktmpStart;

					Word.Range r = _wordDoc.Range(ref start, ref end);
					r.Text = "";
				}
			}
		}
	}
}
