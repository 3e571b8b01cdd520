/*
 * Fetches the Rosstat statements of an INN through ApiController and adds a found-statements
 * message when there are any.
 */
using System.Collections.Generic;
using System.Linq;
using System.Web.Script.Serialization;
using GALRIRIX.FA.Interop.Services.Master.Models;
using GALRIRIX.Interop.Loaders;
using Interop.Services;

namespace GALRIRIX.FA.Interop.Services.Rosstat
{
    /// <summary>
    /// Rosstat statements of an INN through ApiController; the gateway answers
    /// {"balances":[{"Date":"2023","Values":{"1600":…}}…]}, oldest first.
    /// </summary>
    public class RosstatLoader : LoaderBase
    {
        private class Reply
        {
            public List<BalancesByDateModel> balances { get; set; }
        }

        public List<BalancesByDateModel> getLoadedItems(string inn)
        {
            var reply = new JavaScriptSerializer { MaxJsonLength = int.MaxValue }.Deserialize<Reply>(new ApiController(inn).GetResponse());
            // A null reply or a missing balances key gives an empty list, and then no message is
            // added.
            var balances = reply?.balances ?? new List<BalancesByDateModel>();
            // The message carries the date of the last entry, which is the newest statement
            // because the list runs oldest first.
            if (balances.Count > 0)
                Messages.Add(new LoaderMessage { Title = "Найдена бухгалтерская отчетность", Date = balances.Last().Date, Description = "(Росстат)" });
            return balances;
        }
    }
}
