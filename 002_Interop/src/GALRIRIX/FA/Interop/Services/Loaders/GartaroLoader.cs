/*
 * Asks the counterparty loader service for the objects tied to an INN. The service's messages are
 * kept on the loader, so a caller reads Messages after getLoadedItems.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Web.Script.Serialization;
using GALRIRIX.FA.Interop.Services.Master.Models;
using GALRIRIX.Interop.Loaders;

namespace GALRIRIX.FA.Interop.Services.Loaders
{
    /// <summary>
    /// Loads the objects tied to a debtor INN from the counterparty loader service (appSettings
    /// "GartaroUrl"): GET {base}/objects?inn=… answers {"items":[MassObjectModel…],"messages":[LoaderMessage…]}.
    /// </summary>
    public class GartaroLoader : LoaderBase
    {
        private class Reply
        {
            public List<MassObjectModel> items { get; set; }
            public List<LoaderMessage> messages { get; set; }
        }

        public List<MassObjectModel> getLoadedItems(string inn)
        {
            // If GartaroUrl is not set, TrimEnd throws before any request is made.
            var url = ConfigurationManager.AppSettings["GartaroUrl"].TrimEnd('/') + "/objects?inn=" + Uri.EscapeDataString(inn);
            // The length limit is lifted from the serializer's default so a long object list still
            // deserializes.
            var reply = new JavaScriptSerializer { MaxJsonLength = int.MaxValue }.Deserialize<Reply>(GetJson(url));
            // Messages add up over repeated calls on the same instance.
            if (reply.messages != null) Messages.AddRange(reply.messages);
            return reply.items ?? new List<MassObjectModel>();
        }
    }
}
