/*
 * Exposes the report to the HTML page's script through COM. The page reads the model JSON from
 * GetContent, then calls back to save the edited JSON, log trace messages and build the Word
 * document, with each call delegating to BankrupsyDataBridge or DocumentWriter.
 */
using System.Runtime.InteropServices;
using log4net;
using GALRIRIX.BLL;

namespace GALRIRIX.UIKernel
{
    [ComVisible(true)]
    public class HtmlBridge : IFinan
    {
        #region private fields
        /// <summary>
        /// Every method here uses this public logger; the private log field is a second logger with
        /// the same name.
        /// </summary>
        public ILog _log = LogManager.GetLogger(typeof(HtmlBridge));
        private ILog log = LogManager.GetLogger(typeof(HtmlBridge));
        #endregion

        public string ReportModel { get; set; }

        public string ReportContent { get; set; }

        public CFinAnalysis CFinAnaliz { get; set; }

        /// <summary>
        /// model is the JSON that GetContent returns, and the analysis is what
        /// GenerateReportContent passes on to DocumentWriter.
        /// </summary>
        public HtmlBridge(string model, CFinAnalysis sFinAnaliz)
        {
            ReportModel = model;
            CFinAnaliz = sFinAnaliz;
        }

        public string GetContent()
        {
            return ReportModel;
        }

        /// <summary>
        /// SetReportToDb logs save errors and passes them on; this catch keeps them, and failures
        /// before the save such as a null CFinAnalysis, from the page's script.
        /// </summary>
        public void SaveReportToDb(string content)
        {
            try
            {
                GALRIRIX.AMANG.UI.SBankrupsy.BankrupsyDataBridge.SetReportToDb(content);
            }
            catch (System.Exception e)
            {
                _log.DebugFormat("Ошибка при сохранении JSON в базу {0}", e.Message);
            }
        }

        /// <summary>
        /// Script messages are written at error level with a fixed prefix.
        /// </summary>
        public void Trace(string message)
        {
            _log.ErrorFormat("From external js code {0}", message);
        }

        public virtual void GenerateReportContent(string content)
        {
            GALRIRIX.AMANG.UI.SBankrupsy.DocumentWriter.WriteContentToHtmlFile(content, CFinAnaliz);
        }

        /// <summary>
        /// Stores into ReportContent, which is separate from ReportModel, so GetContent keeps
        /// returning the original model.
        /// </summary>
        public void SetContent(string content)
        {
            ReportContent = content;
        }

        /// <summary>
        /// Empty here; subclasses may override it.
        /// </summary>
        public virtual void CreateOrEdit()
        {

        }
    }

    public interface IFinan
    {
        void CreateOrEdit();

        void SetContent(string content);

        string GetContent();
    }
}
