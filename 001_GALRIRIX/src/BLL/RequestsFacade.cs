using System;
using System.IO;
using System.Net;
using System.Text;

namespace GALRIRIX.BLL
{
    /// <summary>
    /// Runs a named request of the report pages on the requests server: POST {base}/request?type=...
    /// with the page's parameters (JSON) as the body; returns the server's reply text.
    /// </summary>
    public class RequestsFacade
    {
        private readonly string _baseUrl;

        public RequestsFacade(string baseUrl)
        {
            _baseUrl = baseUrl;
        }

        public string GetRequestByType(string type, string parameters)
        {
            var request = (HttpWebRequest)WebRequest.Create(_baseUrl.TrimEnd('/') + "/request?type=" + Uri.EscapeDataString(type));
            request.Method = "POST";
            request.ContentType = "application/json; charset=utf-8";
            var body = Encoding.UTF8.GetBytes(parameters ?? "");
            using (var s = request.GetRequestStream())
                s.Write(body, 0, body.Length);
            using (var response = request.GetResponse())
            using (var reader = new StreamReader(response.GetResponseStream(), Encoding.UTF8))
                return reader.ReadToEnd();
        }
    }
}
