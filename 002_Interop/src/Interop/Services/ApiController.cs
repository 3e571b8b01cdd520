/*
 * Sends GET requests to a stats gateway and returns each response body as a raw string. The
 * gateway address comes from the appSettings key "StatsGatewayUrl", with a fixed fallback. The
 * constructor prepares one INN lookup request, which GetResponse later sends. GetAveragesRequest
 * builds and sends its own request without that shared state.
 */
using System;
using System.IO;
using System.Text;
using System.Net;
using System.Configuration;
using log4net;
namespace Interop.Services
{
    public class ApiController
    {
        private String _url;

        /// <summary>The stats gateway, from appSettings "StatsGatewayUrl".</summary>
        private static readonly string BaseAddress = ConfigurationManager.AppSettings["StatsGatewayUrl"] ?? "https://stats-gateway.example";

        private HttpWebRequest _request;

        private ILog _log = LogManager.GetLogger(typeof (ApiController));

        /// <summary>
        /// Only builds the request; nothing goes over the network until GetResponse is called.
        /// </summary>
        public ApiController(String inn)
        {
            try
            {
                _url = String.Format(BaseAddress + "/api.php?action=rosstat&inn={0}&auth_token=YOUR_AUTH_TOKEN", inn);
                _log.InfoFormat("Запрашиваю данные из таблицы Росстата по ИНН {0}",inn);
                _request = (HttpWebRequest)WebRequest.Create(_url);
                _request.Method = "GET";
                _request.Accept = "application/json";
            }
            catch(Exception ex)
            {
                _log.ErrorFormat("Ошибка запроса данных из таблицы Росстата{0}", ex.Message);
                throw;
            }
        }

		public string GetAveragesRequest(string inn, string okved)
		{
				string jsonResponse = string.Empty;
				string token = "YOUR_AUTH_TOKEN";
			 
				// Each call makes a fresh request and leaves _request untouched; okved fills slot
				// 0 and inn slot 1.
				HttpWebRequest request = (HttpWebRequest)WebRequest.Create(string.Format(BaseAddress + "/api.php?action=rosstat-averages&okved={0}&inn={1}&auth_token={2}", okved, inn, token));
			 
				// Errors, including WebException for error status codes, propagate uncaught and
				// unlogged here.
				var httpResponse = (HttpWebResponse)request.GetResponse();
			 
				// The body is always decoded as UTF-8, whatever charset the response declares.
				using (var streamReader = new StreamReader(httpResponse.GetResponseStream(), Encoding.UTF8))
				{
						 jsonResponse = streamReader.ReadToEnd();
				}

				return jsonResponse;
		}

        public String GetResponse()
        {
            try
            {
                _log.Info("Пытаюсь прочесть ответ");
                var response = (HttpWebResponse) _request.GetResponse();
                var sr = new StreamReader(response.GetResponseStream());
                var sb = new StringBuilder();
                sb.Append(sr.ReadToEnd());
                response.Close();
                _log.Info("Ответ прочтен");
                return sb.ToString();
            }
            catch(Exception ex)
            {
                // The bare throw rethrows the original exception with its stack trace intact.
                _log.ErrorFormat("Ошибка чтения ответа из таблицы Росстата {0}", ex.Message);
                throw;
            }
        }
    }
}
