using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using GALRIRIX.FA.Interop.Services.Master.Models;

namespace GALRIRIX.Interop.Loaders
{
    /// <summary>Shared part of the master's loaders: the messages a load produced and a GET of JSON text.</summary>
    public abstract class LoaderBase
    {
        public List<LoaderMessage> Messages { get; } = new List<LoaderMessage>();

        public bool isMessageExists => Messages.Count > 0;

        protected static string GetJson(string url)
        {
            var request = (HttpWebRequest)WebRequest.Create(url);
            request.Accept = "application/json";
            using (var response = request.GetResponse())
            using (var reader = new StreamReader(response.GetResponseStream(), Encoding.UTF8))
                return reader.ReadToEnd();
        }
    }
}
