/*
 * Script-callable object behind the report page. The JSON given to the constructor is handed back
 * through GetContentForMainReport, diagram images arrive through pushDiagrammArray, and
 * GenerateMainReport passes both, with the page's HTML, to a saver, so images must be pushed
 * before GenerateMainReport is called. The saver is chosen by product type and runs on a
 * BackgroundWorker while a modal progress form is shown, so the call returns only after the dialog
 * closes.
 */
using log4net;
using GALRIRIX.BLL;
using GALRIRIX.FA.Interop.Interfaces;
using GALRIRIX.FA.Interop.Services.ReportGenerator;
using GALRIRIX.FA.Interop.Services.ReportGenerator.Models;
using GALRIRIX.ReportGeneration;
using GALRIRIX.UIBase;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Web.Script.Serialization;
using System.Windows;
using Application = System.Windows.Application;
using System.Runtime.InteropServices;
using Interopt.Services.Interfaces;


namespace Interop.Services.ReportScriptingContext
{
    [ComVisible(true)]
    public class ReportScriptingContext : IObfuscate
    {
        private IHtmlDocument _saver;
        private string _filesDirectory;
        private string _workingDirectory;
        public log4net.ILog _log = LogManager.GetLogger(typeof(ReportScriptingContext));
        private string _reportName;
        private string _filesFolderName;
        private string _jsonForReport;
        private string _content;
        private ReportTypes _reportType;
        List<DiagrammImage> _images = new List<DiagrammImage>();
        /// <summary>
        /// The length limit is raised to Int32.MaxValue so that large diagram payloads are not
        /// rejected by the serializer's default limit.
        /// </summary>
        JavaScriptSerializer _ser = new JavaScriptSerializer { MaxJsonLength = Int32.MaxValue };

        public ReportScriptingContext(string jsonReport)
        {
            _jsonForReport = jsonReport;
        }

        public string GetContentForMainReport()
        {
            return _jsonForReport;
        }

        public void GenerateMainReport(string content, string name, bool isAnnotation)
        {
            try
            {
                BackgroundWorker worker = new BackgroundWorker();
                AppCursor.SetWait();
                // DateTime.Now.ToString() follows the current culture and can contain characters
                // such as ':' or '/'; the name goes through FileUtils.FixedFileName with "_"
                // before it is used in paths.
                _reportName = string.Format("{0}_{1}", name, DateTime.Now.ToString());
                _reportName = FileUtils.FixedFileName(_reportName, "_");
                _workingDirectory = System.IO.Path.GetTempPath();
                _filesFolderName = _reportName + "_files";
                _filesDirectory = System.IO.Path.Combine(_workingDirectory, _filesFolderName);
                _log.InfoFormat("Имя документа: {0}", _reportName);
                _content = content;
                _reportType = isAnnotation ? ReportTypes.Annotation : ReportTypes.Report;

                // Only the STANDART product gets ProSaver; every other product type gets
                // TrialSaver.
                if (Home.PROGRAM_TYPE == PRODUCT_TYPES.STANDART)
                {
                    _saver = new ProSaver();
                }
                else
                {
                    _saver = new TrialSaver();
                }
                // The work runs on the BackgroundWorker while ProgressForm is shown modally.
                // Exceptions thrown inside DoWork reach the completion event and are logged there.
                worker.DoWork += (o, ea) =>
                {
                    // Precounstruct receives the paths, JSON, images and content before SaveReport
                    // runs for the chosen type.
                    _saver.Precounstruct(_filesDirectory, _workingDirectory, _reportName, _filesFolderName, _jsonForReport, _images, _content);
                    _saver.SaveReport(_reportType);
                };
                worker.RunWorkerCompleted += (o, ea) =>
                {
                    if (ea.Error != null) _log.ErrorFormat("Ошибка формирования отчета: {0}", ea.Error.Message);
                };
                var message = !isAnnotation ? "Формируем отчет..." : "Формируем аннотацию...";
                (new ProgressForm(Application.Current.MainWindow, message, worker)).ShowDialog();
            }
            catch (Exception ex)
            {
                // Catches failures in the setup above or in showing the dialog.
                _log.ErrorFormat("Ошибка преконструктора: {0}", ex.Message);
            }
            finally
            {
                AppCursor.SetArrow();
            }
        }

        public string makeRequestExternal(string type, string parameters)
        {
            var result = string.Empty;
            try
            {
                result = Home.Instance.RequestsFacade.GetRequestByType(type, parameters);
            }
            catch (Exception e)
            {

                // The exception is logged at info level, and the script receives an empty string.
                _log.InfoFormat("{0}", e.Message);
            }

            return result;
        }

        public bool IsHasTechSupport()
        {
            return Home.Instance.HasValidSupport;
        }

        public void pushDiagrammArray(string data)
        {
            try
            {
                // Replaces the whole list; malformed JSON leaves the previous list in place and is
                // only logged.
                _images = _ser.Deserialize<List<DiagrammImage>>(data);
            }
            catch (Exception e)
            {
                _log.ErrorFormat("Ошибка при сохранении изображений {0}", e.Message);
            }
        }

        public string GetContent()
        {
            return string.Empty;
        }

        public void SaveReportToDb(string content)
        {
        }

        public void TraceLog(string message)
        {
            _log.InfoFormat("Client side message: {0}", message);
        }
    }
}
